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

    ' Customize Display (the monitor's Customize button): a parameter row added through the grid's insertion row,
    ' which has no stored parameter behind it, is saved with the display's own into a user copy of the display.
    <Fact>
    Public Sub CustomizeDisplaySavesARowAddedThroughTheInsertionRow()
        StartTests.Init() ' the main window shown, as the monitor window is one of its children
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
            StartTests.Answering(Sub() mon.comcust.PerformClick(),
                                 Function(giveup)
                                     Dim f As admmoncust = Application.OpenForms.OfType(Of admmoncust).FirstOrDefault(Function(x) x.Visible)
                                     If f Is Nothing Then Return giveup
                                     f.InsertionRow1.BeginEdit()
                                     f.InsertionRow1.Cells(1).Value = "Backends"
                                     f.InsertionRow1.Cells(2).Value = "pid"
                                     f.InsertionRow1.EndEdit()
                                     f.comok.PerformClick()
                                     Return True
                                 End Function)
            Dim saved = db.db_group.actions.admactions.Cast(Of admactionobj).Where(Function(a) a.user_entry).SelectMany(Function(a) a.ActionParms.Cast(Of String))
            Assert.Contains(saved, Function(p) p.StartsWith("(Backends,,<Q1.pid>,"))
        Finally
            mon.Close()
            IO.File.Delete(db.adm_inifile_usr)
            load_admin_info(db.db_group, db.adm_inifile, db, False)
            db.dbobj.Disconnect()
        End Try
    End Sub

End Class
