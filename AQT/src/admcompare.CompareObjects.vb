' Holds the comparison options and result controls of the admcompare form, plus the two routines
' that prepare and start a comparison. load_compare_options builds a second admin object whenever
' the second database's dbg(1) entry changes, then fills the checked list lstcomp with one entry
' per comparable object kind. do_compare_mult copies both schemas, the filter text, the object
' name and both connections into an aqtobjcomp and passes it, with the results grid and status
' label, to adm_compare_mult_xg. Both routines catch every exception and report it through
' err_msg_simple, so callers never see one.
Imports Xceed.Grid
Imports Xceed.Chart.Standard
Imports Xceed.Chart.Core
Imports AQTObjApi
Imports System.Runtime.InteropServices
Imports System
Imports System.IO.StringWriter
Imports System.Xml.XPath
Imports AqtHelp
Imports Syncfusion.Edit
Imports Syncfusion.Windows.Forms.Edit
Imports Syncfusion.Windows.Forms.Edit.Enums
Imports System.ComponentModel
Partial Class admcompare
    Inherits System.Windows.Forms.Form

    Public WithEvents chkschema As System.Windows.Forms.CheckBox
    Private WithEvents xglegend As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate4 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow4 As Xceed.Grid.ColumnManagerRow
    Private WithEvents xgresults As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate3 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow3 As Xceed.Grid.ColumnManagerRow
    Private WithEvents xgsub As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
    Private WithEvents xgdetail As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate2 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow2 As Xceed.Grid.ColumnManagerRow
    Public WithEvents btnrscript As System.Windows.Forms.Button
    Public WithEvents btnvscript As System.Windows.Forms.Button
    Public WithEvents btnpause As System.Windows.Forms.Button
    Public WithEvents chkauto As System.Windows.Forms.CheckBox
    Public WithEvents chkredefname As System.Windows.Forms.CheckBox
    Public WithEvents chkredef As System.Windows.Forms.CheckBox

#Region " class level definitions "
    Private Sub do_compare_mult(ByVal objcomp As aqtobjcomp)
        Try
            ' abort2 is cleared before the comparison and again after it, so a value set during
            ' this run is not left behind for later code.
            abort2 = False
            ' Schema names from creator are trimmed of surrounding spaces; only the second
            ' database's name is copied here.
            objcomp.schema(0) = Trim(creator(0))
            objcomp.schema(1) = Trim(creator(1))
            objcomp.filt = txtfilter.Text
            objcomp.dbname(1) = dbname
            objcomp.objname = objname
            objcomp.db(0) = db(0)
            objcomp.db(1) = db(1)
            adm_compare_mult_xg(db, action_number, adm, xgresults, comabort, ToolStripStatusLabel1, compare_obj, objcomp)
            abort2 = False
        Catch ex As Exception
            err_msg_simple("admcompare > do_compare_mult: ", ex.Message, "")
        End Try
    End Sub
    Private Sub load_compare_options()
        Try
            ' Without the first database's admin object there is nothing to compare, so the list
            ' stays as it was.
            If adm(0) Is Nothing Then Exit Sub
            Dim tj As Short, tobj As compare_obj_type, doit, dolegend, domullinks, doxglobjects, proclib As Boolean
            Dim donewall As Boolean
            Dim k As Short
            ' Object.Equals tolerates a Nothing old_dbg, so the first call with a dbg(1) set
            ' always loads; later calls reload only when dbg(1) has changed.
            If Not dbg(1) Is Nothing And Not Object.Equals(dbg(1), old_dbg) Then
                If Not old_dbg Is Nothing Then
                    adm(1) = Nothing ' get rid of prior information for second database 
                End If
                old_dbg = dbg(1)
                adm(1) = New admobj
                If Not adm(1).get_parms(dbg(1), db(1), action_number(1), True, False, True, True, 0, True) Then
                    MsgBox("AQT admin component cannot find the definition of object " & objname & Chr(34) & " in " & db(1).Name)
                    ' Clearing old_dbg after a failed load makes the next call try again instead
                    ' of treating this dbg(1) as already loaded.
                    old_dbg = Nothing
                    Exit Sub
                End If
            End If
            compare_objects_list = adm_load_compare_options(adm, db, objname)
            set_compare_xref(adm(0), adm(1))
            lstcomp.Items.Clear()
            k = compare_objects_list.Count
            ' The collection is read from index 1 to Count, so an empty list adds nothing.
            For tj = 1 To k
                tobj = compare_objects_list.Item(tj)
                Me.lstcomp.Items.Add(tobj.title)
                ' Items.Count - 1 is the index of the title just added, so each entry takes its
                ' own Do_Compare flag.
                Me.lstcomp.SetItemChecked(Me.lstcomp.Items.Count - 1, tobj.Do_Compare)
            Next tj
            ' Selecting the first entry leaves a current item whenever the list is not empty.
            If lstcomp.Items.Count > 0 Then lstcomp.SelectedIndex = 0
        Catch ex As Exception
            err_msg_simple("admcompare > load_compare_options: ", ex.Message, "")
        End Try
    End Sub
#End Region

End Class
