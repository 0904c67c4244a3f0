' Part of an administration configuration form that holds many Xceed grids, each with a data row
' template and a column manager row, plus add, delete, up and down buttons. set_current_grid
' stores the grid in currentgrid and renames the add and delete buttons after it. do_caption
' rebuilds the window title from db.adm_inifile and marks unsaved changes. init calls load_cmb,
' init_grids, load_queries and load_ddl in that order, then selects the first cmbotype entry.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Strings
Imports Xceed.Grid
Imports Xceed.Grid.Printing
Imports Xceed.Editors
Imports System.Windows.Forms
Partial Friend Class admconfig
	Inherits System.Windows.Forms.Form
	
	Friend WithEvents tsl As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' set_current_grid renames comadd and comdel to name the grid stored in currentgrid.
    ''' </summary>
    Friend WithEvents comdel As System.Windows.Forms.Button
    Friend WithEvents comadd As System.Windows.Forms.Button
    Friend WithEvents comdown As System.Windows.Forms.Button
    Friend WithEvents comup As System.Windows.Forms.Button

    Private WithEvents xgact_drt As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
    Private WithEvents xginfo As Xceed.Grid.GridControl
    Private WithEvents xginfo_drt As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow2 As Xceed.Grid.ColumnManagerRow
    Private WithEvents xgact As Xceed.Grid.GridControl
    Private WithEvents xgquery As Xceed.Grid.GridControl
    Private WithEvents xgquery_drt As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow3 As Xceed.Grid.ColumnManagerRow
    Private WithEvents xgsquery As Xceed.Grid.GridControl
    Private WithEvents xgsquery_drt As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow4 As Xceed.Grid.ColumnManagerRow
    Private WithEvents xgddl As Xceed.Grid.GridControl
    Private WithEvents xgddl_drt As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow5 As Xceed.Grid.ColumnManagerRow
    Private WithEvents xgparm As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow6 As Xceed.Grid.ColumnManagerRow
    Private WithEvents xgmon As Xceed.Grid.GridControl
    Private WithEvents xgmon_drt As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow7 As Xceed.Grid.ColumnManagerRow
    Private WithEvents xgcols As Xceed.Grid.GridControl
    Private WithEvents xgcols_drt As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow8 As Xceed.Grid.ColumnManagerRow
    Private WithEvents xgqueries As Xceed.Grid.GridControl
    Private WithEvents xgqueries_drt As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow9 As Xceed.Grid.ColumnManagerRow
    Private WithEvents xgsql As Xceed.Grid.GridControl
    Private WithEvents xgsql_drt As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow10 As Xceed.Grid.ColumnManagerRow
    Private WithEvents xgsect As GridControl
    Private WithEvents xgsect_drt As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow11 As ColumnManagerRow
    Private WithEvents xgsub As Xceed.Grid.GridControl
    Private WithEvents xgsub_drt As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow12 As Xceed.Grid.ColumnManagerRow
    Private WithEvents xgrel As Xceed.Grid.GridControl
    Private WithEvents xgrel_drt As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow13 As Xceed.Grid.ColumnManagerRow
    Private Sub do_caption()
        ' Does nothing while db is Nothing, so the title keeps its old text; with filechanged or
        ' somethingchanged True the ini file name is followed by "*".
        If db Is Nothing = False Then Me.Text = "Administration Configuration " & db.adm_inifile & IIf(filechanged Or somethingchanged, "*", "")
    End Sub
    Private Sub set_current_grid(ByVal g As Xceed.Grid.GridControl, gridname As String)
        Try
            ' currentgrid and both captions are set before Panel1 is enabled, so the panel is
            ' never enabled with a stale target.
            currentgrid = g
            comadd.Text = "Add row to " & gridname
            comdel.Text = "Delete row from " & gridname
            Panel1.Enabled = True
        Catch
            ' Errors are not passed to the caller; err_msg_simple reports them with the method
            ' name as prefix.
            Dim msg As String = Err.Description
            err_msg_simple("admconfig > set_current_grid: ", msg, "")
        End Try
    End Sub

    Private Sub init()
        Try
            load_cmb()
            init_grids()
            load_queries()
            load_ddl()
            ' Reached only if all four load steps succeed; an exception in any of them skips the
            ' remaining steps and this selection, and goes to the Catch.
            cmbotype.SelectedIndex = 0
        Catch
            Dim msg As String = Err.Description
            err_msg_simple("admconfig > init: ", msg, "")
        End Try
    End Sub

End Class
