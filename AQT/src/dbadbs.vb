' Fills a read-only form with the properties of the database held in db, which the caller must set
' before the form loads. On Load it checks that the connection is active, then copies values from
' db.dbobj's Properties, the names of the two ini files, the connection string and the profile
' name into controls. Errors are reported through err_msg_simple. The Exit menu closes the form.
Option Strict Off
Option Explicit On
Imports aqtdbinterface


Partial Friend Class dbadbs
    Inherits System.Windows.Forms.Form
    Public db As AQTDatabase

    Private Sub dbadbs_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '=========================================================================================================
        '|   PROGRAM:
        '|
        '|   FILENAME: dbadbs.frm
        '|
        '|   PURPOSE:  Displays database properties
        '|
        '|   PROGRAM FLOW:
        '|                1.  Displays database properties
        '|
        '==========================================================================================================
        '
        Dim conn_str As String = ""
        Dim lpp As Short = 0
        Dim loc As Integer = 0
        Dim rcrd As Integer = 0
        Dim response As Short = 0
        Dim ptr As Integer

        Dim qbobj As aqtdb

        On Error GoTo ehandler

        initialise_form(Me, False)

        ' If the check fails, the form closes before any control is filled.
        If Not Database.check_db_active(db, True) Then
            Me.Close()
            Exit Sub
        End If
        qbobj = db.dbobj

        ' DB properties
        lbltype.Text = qbobj.Properties.Name
        set_backcolor(Me, db)

        lblaqttype.Text = db.aqt_type   ' set internal AQT value
        lblver.Text = qbobj.Properties.Version
        lblinstance.Text = qbobj.Properties.Sqlserver_dbname
        lbldbs.Text = qbobj.Properties.Name
        init_menubar(MainMenu1)

        ' For aqt_type "Y" the DSN label is left blank.
        If db.aqt_type <> "Y" Then
            lbldsn.Text = qbobj.Properties.Datasource
        Else
            lbldsn.Text = ""
        End If

        lbldriver.Text = qbobj.Properties.Driver_name
        lbldriverver.Text = qbobj.Properties.Driver_version
        lblodbcver.Text = qbobj.Properties.Odbc_version
        lblasync.Text = IIf(qbobj.Properties.Supports_async, "Y", "N")
        lbluser.Text = qbobj.Properties.User
        lblowner.Text = qbobj.Properties.Owner
        lbldelim.Text = qbobj.Properties.Char_left

        ' inifiles
        loc = InStrRev(db.inifile, "\")
        ' InStrRev returns 0 when there is no backslash, so Mid starts at 1 and shows the whole
        ' string; "C:\cfg\a.ini" gives loc 7 and shows "a.ini".
        lblconfig.Text = Mid(db.inifile, loc + 1)
        loc = InStrRev(db.adm_inifile, "\")
        lbladmcfg.Text = Mid(db.adm_inifile, loc + 1)

        ' connect info
        db.dbinfo = replace_pwd_string(db.dbinfo, ";")
        ' The result of replace_pwd_string is written back into db.dbinfo, so later readers of
        ' db.dbinfo see it too; "DSN=x;UID=y" is shown as two lines.
        txtconn.Text = Replace(db.dbinfo, ";", vbCrLf)
        ' Places the caret at the start with no text selected.
        txtconn.Select(0, 0)
        lblprof.Text = GetProfileName(db)

        On Error Resume Next
        Exit Sub
ehandler:
        ' Any error stops the load here, so later controls stay unfilled.
        err_msg_simple("dbadbs_load", Err.Description, "")

    End Sub

    Sub menexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menexit.Click
        Me.Close()


    End Sub
End Class
