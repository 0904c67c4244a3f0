' The system monitor job: the Database Explorer reads the connection's admin cfg, Tools > System Monitor
' opens admmon on it, and the cfg's Sessions display shows the number of sessions the server reports.
Public Class MonitorTests

    <Fact>
    Public Sub MonitorShowsTheSessionCountOfTheServer()
        init_Options()
        opt.inidir.value = StartTests.CfgDir()
        config_get_options(False) ' the profiles of each database product, as the start-up's get_options seeds them
        get_options_load() ' the load options, as the start-up reads them
        If dbenv Is Nothing Then dbenv = New aqtdbinterface.aqtdbenv()
        batchmode = True
        Assert.Equal("", do_connect("", "AQT_POSTGRES", "aqt", "aqtpw", "", 0, Nothing))
        Dim db As AQTDatabase = Databases.GetLastDB()
        load_admin_info(db.db_group, db.adm_inifile, db, False)
        Dim mon As New admmon
        mon.db = db
        mon.dbg = db.db_group
        mon.setvars()
        mon.Show()
        Try
            Dim n As Integer, c As Short, ok As Boolean
            Dim sessions As Collection = disp_colinfo_collection(db, "select pid from pg_stat_activity where backend_type = 'client backend'", Nothing, Nothing, n, c, ok, True, Nothing, "")
            Assert.Equal("Sessions", mon.xg.DataRows(0).Cells(0).Value)
            Assert.Equal(CStr(sessions.Count), mon.xg.DataRows(0).Cells(1).Value)
        Finally
            mon.Close()
            db.dbobj.Disconnect()
        End Try
    End Sub

End Class
