' Builds a connection string from this form's fields for the connection kind held in
' selectiontype, and shows a preview with the password hidden. GenConnectionString picks one
' branch per kind and checks required boxes through checkfield. It also sets signon_dbs as a
' database label and reports back through its ByRef arguments whether to prompt and whether the
' caller must add user id and password. btnshowconn_Click calls it, then adds a masked UID and PWD
' itself.
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports Microsoft.Win32

Partial Friend Class dbaconnect2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An empty result means a required box failed checkfield, since each Exit Function leaves the
    ''' initial empty value. An unmatched selectiontype also returns empty. prompt_type and
    ''' adduserpwd are outputs that only some branches write.
    ''' </summary>
    Function GenConnectionString(ByRef prompt_type As Short, ByRef adduserpwd As Boolean) As String
        GenConnectionString = ""
        Dim ret_string As String = ""
        Dim dbkeyword As String

        Select Case selectiontype

            Case "f"
                ' The DSN path joins folder and entry with a .dsn suffix: folder C:\dsn and entry
                ' sales give FILEDSN=C:\dsn\sales.dsn.
                ret_string = "FILEDSN=" & txtdsndir.Text & "\" & lstdsn.Text & ".dsn"
                ' Credentials are embedded only when both stored sign-on values are non-empty.
                If signon_uid <> "" And signon_pwd <> "" Then
                    ret_string = ret_string & ";UID=" & signon_uid & ";PWD=" & signon_pwd & ";"
                End If
                signon_dbs = txtdbs.Text
                ' With no database typed, the DSN entry name serves as the label.
                If signon_dbs = "" Then signon_dbs = lstdsn.Text

            Case "c"
                ret_string = txtconn.Text
                ' A free-form string asks for a prompt: a zero type becomes 1, while any nonzero
                ' type passed in is kept.
                If prompt_type = 0 Then prompt_type = 1
                signon_dbs = txtdbs.Text
                If signon_dbs = "" Then
                    ' With no typed database, the label comes from the string's braced text, cut
                    ' before any "(", and falls back to Connection if that yields nothing.
                    signon_dbs = text_between(ret_string, "{", "}")
                    signon_dbs = text_before(signon_dbs, "(")
                    If signon_dbs = "" Then signon_dbs = "Connection"
                End If

            Case "a"
                ret_string = txtconnacc.Text
                signon_dbs = file_fname(txtacc.Text)

            Case "db2"
                ' An empty alias box means host, port and database must all be given explicitly.
                If txtdb2alias.Text = "" Then 'not using ODBC Alias
                    If checkfield(txtdbs, "Database") = False Then Exit Function
                    If checkfield(txtdb2host, "Machine Name") = False Then Exit Function
                    If checkfield(txtdb2port, "Port") = False Then Exit Function
                    If checkfield(txtdb2db, "Database") = False Then Exit Function
                    ret_string = "Driver={" & cmbdb2.Text & "};" _
                    & "HOSTNAME=" & txtdb2host.Text & ";PORT=" & txtdb2port.Text & _
                       ";DATABASE=" & txtdb2db.Text & ";PROTOCOL=TCPIP;"
                Else 'using ODBC Alias to fill in database name, port, etc.
                    ret_string = "Driver={" & cmbdb2.Text & "};" _
                    & "DBALIAS=" & txtdb2alias.Text & ";"
                End If
                If checkfield(txtuser, "Userid") = False Then Exit Function
                If checkfield(txtpwd, "Password") = False Then Exit Function
                ' DB2 strings never carry credentials, so the caller is told to append them.
                adduserpwd = True

            Case "o"
                Dim drvname As String = cmbora.Text
                'MSI version of ODBC driver has optional TNS name
                If drvname.ToLower.Contains("microsoft") Then dbkeyword = "ServerName" Else dbkeyword = "DBQ"

                If checkfield(txtdbs, "Database") = False Then Exit Function
                ' With no TNS name, host h1, port 1521 and service orcl give
                ' Driver={X};DBQ=h1:1521/orcl;
                ret_string = "Driver={" & drvname & "};" & dbkeyword & "="
                If txtoratns.Text <> "" Then
                    ret_string = ret_string & txtoratns.Text & ";"
                Else
                    If checkfield(txtorahost, "Machine Name") = False Then Exit Function
                    If checkfield(txtoraport, "Port") = False Then Exit Function
                    If checkfield(txtoraserv, "Service") = False Then Exit Function

                    ret_string &= "[h]:[p]/[s];"
                    ret_string = Replace(ret_string, "[h]", txtorahost.Text)
                    ret_string = Replace(ret_string, "[p]", txtoraport.Text)
                    ret_string = Replace(ret_string, "[s]", txtoraserv.Text)
                End If
                If checkfield(txtuser, "Userid") = False Then Exit Function
                If checkfield(txtpwd, "Password") = False Then Exit Function
                adduserpwd = True

            Case "sql"
                If checkfield(txtdbs, "Database") = False Then Exit Function
                If checkfield(txtsqlmach, "Machine Name") = False Then Exit Function
                Dim odbcdriver As String = cmbsqlserver.Text
                'Data source name (server name (with optional port) / ip address (with optional port) )
                'UID = userid , PWD = password. For non-trusted connections only
                'DATABASE=database : database=databasename
                ret_string = "Driver={" & odbcdriver & "};SERVER=" & txtsqlmach.Text _
                & IIf(txtsqldbs.Text <> "", ";DATABASE=" & txtsqldbs.Text, "") & _
                IIf(chksqltrust.Checked, ";TRUSTED_CONNECTION=YES;", ";")
                ' A trusted connection uses Windows sign-on, so credentials are appended only when
                ' the box is unchecked.
                adduserpwd = Not (chksqltrust.Checked)
            Case "mysql"
                If checkfield(txtdbs, "Database") = False Then Exit Function
                If checkfield(txtmysqlhost, "Machine Name") = False Then Exit Function
                Dim odbcdriver As String = cmbmysql.Text
                'Data source name (server name (with optional port) / ip address (with optional port) )
                'UID = userid , PWD = password
                'DATABASE=database : database=databasename
                ret_string = "Driver={" & odbcdriver & "};SERVER=" & txtmysqlhost.Text _
                & IIf(txtmysqldbs.Text <> "", ";DATABASE=" & txtmysqldbs.Text, "") &
                IIf(txtmysqlport.Text <> "", ";PORT=" & txtmysqlport.Text, "") &
                ";OPTION=3;"
                adduserpwd = Not (chksqltrust.Checked)
                ' MySQL clears any prompt request and ends with adduserpwd True whatever the trust
                ' box says.
                prompt_type = 0
                adduserpwd = True


        End Select
        ' Every branch that gets here ends its string with a semicolon except the two copied
        ' straight from text boxes.
        GenConnectionString = ret_string

    End Function

    Private Sub btnshowconn_Click(sender As Object, e As EventArgs) Handles btnshowconn.Click


        Dim conn As String
        ' Both outputs are only captured, because the preview ignores them.
        Dim ptype As Short = 0
        Dim append_uid_pwd As Boolean = False
        conn = GenConnectionString(ptype, append_uid_pwd)
        If conn <> "" Then
            ' The preview shows the typed user id but never the password, and the credentials sit
            ' after the string's own ending, as adduserpwd callers expect.
            If txtuser.Text <> "" And txtpwd.Text <> "" Then conn &= "UID=" & txtuser.Text & ";PWD=******;"
            ' MySQL's driver takes PASSWORD, and matching ";PWD=" leaves the mask intact.
            If selectiontype = "mysql" Then conn = Replace(conn, ";PWD=", ";PASSWORD=")
            msg_box(conn, Me, "Connection String", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
        End If
    End Sub

End Class
