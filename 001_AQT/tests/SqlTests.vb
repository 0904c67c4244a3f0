' The SQL window, results window, export, history, shared-file repository and data loader jobs, on MariaDB.
Public Class SqlTests
    Implements IDisposable

    Private Shared ReadOnly Property Forms As Global.AQT.My.MyProject.MyForms
        Get
            Return Global.AQT.My.MyProject.Forms
        End Get
    End Property

    ' Modal windows (the start's notices, the SQL window's first note) are answered as a user would while a
    ' test runs; the evaluation notice's OK waits for its count-down.
    Private ReadOnly answer As New Timer With {.Interval = 100}

    Public Sub New()
        AddHandler answer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        Dim share = TryCast(f, dbashare)
                                        If f.Visible AndAlso f.Modal AndAlso (share Is Nothing OrElse share.comok.Enabled) Then f.Close()
                                    Next
                                End Sub
        answer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        answer.Dispose()
    End Sub

    ' Starts the main window as the program does (the test runner's command line, which the start reads as a
    ' batch job, set aside when the Connect window opens); then connects to MariaDB through do_connect.
    Private Shared Function Connect() As AQTDatabase
        init_Options()
        If dbenv Is Nothing Then dbenv = New aqtdbinterface.aqtdbenv()
        If Databases Is Nothing Then init_var()
        If Not Forms.dbamdi.Visible Then
            AddHandler Forms.dbaconnect2.Load, Sub() batchmode = False
            Forms.dbamdi.Show()
        End If
        batchmode = True
        Assert.Equal("", do_connect("", "AQT_MARIADB", "aqt", "aqtpw", "", 0, Nothing))
        Return Databases.GetLastDB()
    End Function

    ' The values of the results window (dbadata) that the last run opened, rows by ";" and cells by ","; it is closed.
    Private Shared Function Results() As String
        Dim d As dbadata = Forms.dbamdi.MdiChildren.OfType(Of dbadata)().Last()
        Dim rows = String.Join(";", d.GetXG().DataRows.Cast(Of Xceed.Grid.DataRow).Select(Function(r) String.Join(",", r.Cells.Cast(Of Xceed.Grid.Cell).Select(Function(c) c.Value))))
        d.Close()
        Return rows
    End Function

    ' The SQL window's Run All runs the editor's text; its rows show in the results window.
    <Fact>
    Public Sub RunAllShowsTheRowsInTheResultsWindow()
        Dim db As AQTDatabase = Connect()
        Dim f As dbasql = Forms.dbamdi.getsqlform(True, True)
        f.setvars("select 1 as a, 'x' as b union select 2, 'y'", db)
        f.menrunall.PerformClick()
        Assert.Equal("1,x;2,y", Results())
        f.Close()
    End Sub

    ' Select Current Statement then Run runs only the statement under the cursor.
    <Fact>
    Public Sub CurrentStatementRunsAlone()
        Dim db As AQTDatabase = Connect()
        Dim f As dbasql = Forms.dbamdi.getsqlform(True, True)
        f.setvars("select 1 as a;" & vbCrLf & "select 2 as b," & vbCrLf & " 3 as c;", db)
        f.ec.GoTo(3)
        f.menrunc.PerformClick()
        f.comrunnew.PerformClick()
        Assert.Equal("2,3", Results())
        f.Close()
    End Sub

End Class
