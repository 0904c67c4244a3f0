' Drives part of a form that compares data from two database sources, where index 0 is the Compare
' side and index 1 is the Compare-to side. It fills the send-to check boxes from a ten-entry list
' and reloads a side's grid columns and unique key when its table changes. It also validates every
' option before a compare runs, and reads the same tagged column from both result grids for one
' row. check_ok reports the first problem it finds in the status strip, and can also show it in a
' message box.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports Microsoft.Win32
Imports Xceed.Grid
Imports Xceed.Editors
Imports Xceed.Grid.Editors
Imports Xceed.Grid.Interop
Imports Xceed.Grid.DataCard
Imports Xceed.Utils.Data
Imports System.ComponentModel
Imports Xceed.Grid.Collections
Imports System.Data.OleDb

Partial Friend Class dbadatacomp
    Inherits System.Windows.Forms.Form

    Public WithEvents _comfsel_4 As System.Windows.Forms.Button
    Public WithEvents _comfsel_3 As System.Windows.Forms.Button
    Public WithEvents _comfsel_2 As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label

    ''' <summary>
    ''' Entries 1 to 10 with a non-empty description are shown with that text and their default
    ''' checked state. Each entry's Tag holds its index as text, so entry 3 gets "3". Entries with
    ''' no description are hidden.
    ''' </summary>
    Private Sub build_sendto()
        Try
            Dim i As Short
            For i = 1 To 10
                If Len(sendto(i).descr) > 0 Then
                    s(i).Text = sendto(i).descr
                    s(i).Tag = CStr(Val(CStr(i)))
                    s(i).Visible = True
                    s(i).Checked = sendto(i).default_Renamed
                Else
                    s(i).Visible = False
                End If
            Next
        Catch ex As Exception
            err_msg_simple("dbadatacomp > build_sendto: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Columns are loaded first. When get_pks is set, the key box is cleared and the key is looked
    ''' up again. Styling is applied last, after the column reload.
    ''' </summary>
    Private Sub changed_table(ByRef index As Short, Optional ByRef get_pks As Boolean = True)
        Try
            load_xgcols(index)
            If get_pks Then
                txtpk(index).Text = ""
                get_pk_for_table(index, True)
            End If
            set_xgcols_style()
        Catch ex As Exception
            err_msg_simple("dbadatacomp > changed_table: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, jumping to not_ok. Returns True
    ''' only when every check passes.
    ''' </summary>
    Private Function check_ok(Optional ByRef domsg As Boolean = False) As Boolean
        Dim ordered As Boolean
        On Error Resume Next
        check_ok = False
        Dim msg As String
        Dim ordermsg As String
        Dim which As String
        Dim updateable As Boolean
        Dim i As Short
        For i = 0 To 1
            If db(i) Is Nothing Then
                msg = "You are not signed onto database " & cmbdbs(i).Text
                GoTo not_ok
            End If
            ' For i = 0 this gives "Compare", and for i = 1 it gives "Compare-to".
            which = "Compare" & IIf(i = 1, "-to", "")
            If compare_source_is_table(i) Then
                If txttable(i).Text = "" Then
                    msg = "Specify a " & which & " table"
                    GoTo not_ok
                End If
            Else
                ' Query text that starts with "Enter" is treated the same as an empty query.
                If txtquery(i).Text = "" Or Strings.Left(txtquery(i).Text, 5) = "Enter" Then
                    msg = "Specify a " & which & " query"
                    On Error Resume Next
                    txtquery(i).Focus()
                    GoTo not_ok
                End If
            End If
            If txtpk(i).Text = "" Then
                msg = "Specify unique key for " & which & " table/query"
                GoTo not_ok
            End If
        Next
        ' A non-zero gen_sql_flag means a script will be generated. The value 1 ties the script to
        ' side 0 and 2 ties it to side 1, as checked below.
        If gen_sql_flag <> 0 Then
            If txtgenfile(0).Text = "" Then
                msg = "Specify a file for Generate Script"
                GoTo not_ok
            End If
        End If
        If chkrep.CheckState = CheckState.Checked Then
            If txtgenfile(1).Text = "" Then
                msg = "Specify a Report file name"
                GoTo not_ok
            End If
        End If
        ' msg is set in advance so that the jumps for non-updateable queries report this text. The
        ' ordered flag is filled in by IsUpdateableQuery.
        msg = "Cannot specify Generate Script when using a non-updateable query"
        ordermsg = "Your query must have an Order By clause to return columns in Unique Key order. Continue?"
        If Not compare_source_is_table(0) Then
            updateable = IsUpdateableQuery(db(0), txtquery(0).Text, ordered, "")
            If gen_sql_flag = 1 And Not updateable Then
                GoTo not_ok
            End If
            If Not ordered Then
                ' Answering No returns False without changing the status text and without showing
                ' a message box.
                If MsgBox(ordermsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.No Then
                    Exit Function
                End If
            End If
        End If
        If Not compare_source_is_table(1) Then
            updateable = IsUpdateableQuery(db(1), txtquery(1).Text, ordered, "")
            If gen_sql_flag = 2 And Not updateable Then
                GoTo not_ok
            End If
            If Not ordered Then
                If MsgBox(ordermsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.No Then
                    Exit Function
                End If
            End If
        End If
        ' Two Pass Compare is only accepted together with a Difference File. Otherwise the status
        ' shows that the compare is ready.
        If chktwopass.Checked And Not chkgendiff.Checked Then
            msg = "When using Two Pass Compare, must also generate a Difference File"
        Else
            ToolStripStatusLabel1.Text = "Run Compare when ready"
            msg = ""
            check_ok = True
            Exit Function
        End If
not_ok:
        ToolStripStatusLabel1.Text = msg
        check_ok = False
        If domsg Then
            MsgBox(msg, MsgBoxStyle.OkOnly)
        End If
    End Function

    ''' <summary>
    ''' Finds the column whose Tag equals coltag in each grid and writes that cell's text for rowno
    ''' into val1 and val2. Empty cells get the configured null display value. The same row number
    ''' is used in both grids. The function's own result is always "". A negative row, or a tag with
    ''' no matching column, leaves val1 or val2 unchanged.
    ''' </summary>
    Private Function get_grid_vals(ByRef coltag As String, ByRef rowno As Integer, ByRef val1 As String, ByRef val2 As String) As Object
        On Error GoTo get_grid_vals_err
        get_grid_vals = ""
        If rowno < 0 Then
            Exit Function
        End If
        Dim col As Xceed.Grid.Column
        For Each col In xg0.Columns
            If col.Tag = coltag Then
                If xg0.DataRows(rowno).Cells(col.Index).Value Is Nothing Then
                    val1 = opt.null_display.value
                Else
                    val1 = xg0.DataRows(rowno).Cells(col.Index).Value.ToString()
                End If
                Exit For
            End If
        Next
        Dim col2 As Xceed.Grid.Column
        For Each col2 In xg1.Columns
            If col2.Tag = coltag Then
                If xg1.DataRows(rowno).Cells(col2.Index).Value Is Nothing Then
                    val2 = opt.null_display.value
                Else
                    val2 = xg1.DataRows(rowno).Cells(col2.Index).Value.ToString()
                End If
                Exit For
            End If
        Next
        Exit Function
get_grid_vals_err:
        err_msg_simple("get_grid_vals", Err.Description, "")
    End Function
End Class
