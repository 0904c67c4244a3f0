Option Compare Text

Imports System
Imports Xceed.Grid
Imports Microsoft.VisualBasic
Imports Xceed.Utils
Imports System.Drawing


Partial Friend Class dbadata
    Inherits System.Windows.Forms.Form

#Region "Variables"
    '******************************************************************************
    '*************************** Search varibales *********************************
    Private Class collist_type
        Public colname As String
        Public shown_Renamed As Boolean
    End Class
    '******************************************************************************

#End Region
#Region "Extra Data Viewer Code"


    Private Sub menfindcol_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menfindcol.Click
        'will find the column and set the current column and position the column first and then set the scroll
        'to the first column this position is the furthest right that it will scroll to
        Try

            ' The previous search is offered as the default. Cancel returns "", which the empty
            ' check below treats as no search.
            searchcol = InputBox("Enter a partial column name. AQT will find the first column containing this name", "Find Column", searchcol)
            searchcol = searchcol.Trim
            If searchcol = "" Then
                Exit Sub
            End If
            'find first column containing this string
            FindCol(searchcol, 0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Function FindCol(ByVal s As String, ByVal startcol As Int16) As Boolean
        'attempts to find the column. Then puts the column as the current column and left and makes a visible column
        Dim b As Boolean = False
        Try
            For Each col As Column In grid_get_sorted_column_list(xgData)
                ' Columns displayed before startcol are skipped, so the search runs left to right
                ' from that display position.
                If col.DisplayableIndex >= startcol Then
                    ' Option Compare Text makes InStr case-insensitive, so "name" also matches
                    ' "CustName". It returns 0 only when there is no match.
                    If InStr(col.FieldName, s) > 0 Then
                        xgData.CurrentColumn = col
                        xgData.FirstVisibleColumn = col
                        b = True
                        ' Exit Try skips the not-found message, and b stays True.
                        Exit Try
                    End If
                End If
            Next

            ' The message shows only for a search from the first column. A wrap-around from
            ' mencolrefind therefore reports only when no column matches at all.
            If startcol = 0 Then
                MsgBox("No column found containing """ + s + """")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Return b
    End Function

    Private Sub mencolrefind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mencolrefind.Click
        Dim current_column_index As Int16

        Try

            If xgData.CurrentColumn Is Nothing Then
                current_column_index = 0
            Else
                ' Starting one past the current column makes a repeat find move to the next match
                ' instead of the same one.
                current_column_index = xgData.CurrentColumn.DisplayableIndex + 1
            End If

            ' With no later match, the search wraps to the first match from the left.
            If FindCol(searchcol, current_column_index) = False Then
                'did not find another column so return to far left
                FindCol(searchcol, 0)
            End If
        Catch ex As Exception

        End Try

    End Sub


    Friend Function GetXG() As GridControl
        Return xgData
    End Function

#End Region

#Region "Changing of Font sizes"
    Private Sub menfontinc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menfontinc.Click
        ChangeFontSize(1)
    End Sub
    Private Sub menfontdec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menfontdec.Click
        ChangeFontSize(-1)

    End Sub
    Private Sub ChangeFontSize(ByVal amount_to_inc As Integer)

        Try
            'change the detail font size by the relevent amount
            font_change_amount += amount_to_inc
            grid_increase_fontsize(xgData, amount_to_inc, True, True)
            ' Both grids change by the same step so their sizes stay matched.
            grid_increase_fontsize(xgRel, amount_to_inc, True, True)


        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Link Grouping"
    Friend Function GetGroupByRowVisible() As Boolean
        Return GroupByRow1.Visible
    End Function
    Private Sub menlinkg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menlinkg.Click
        'show or hide link grouping
        Try
            grid_add_groupby_row(xgRel)
            Dim g As GroupByRow = grid_get_groupby_box(xgRel)
            g.Visible = menlinkg.Checked
        Catch ex As Exception

        End Try
    End Sub

    Private Sub menlinkcalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menlinkcalc.Click
        ' Totals need at least one group.
        If xgRel.Groups.Count = 0 Then
            MsgBox("This function can only be used when the data has been grouped", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The dialog gets this form before it opens modally.
        My.Forms.dbadatatot.f = Me
        My.Forms.dbadatatot.ShowDialog()

    End Sub
#End Region


End Class
