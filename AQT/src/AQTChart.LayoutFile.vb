Imports Xceed.Chart.Core

Partial Friend Class AQTChart
    Private chart3d_status As Boolean = False

    Public Function Is3D() As Boolean
        Return chart3d_status
    End Function

    Public Function Not3D() As Boolean
        Return Not chart3d_status
    End Function

    Public Sub Set3DStatus(ByVal threeD As Boolean)
        chart3d_status = threeD
    End Sub

    ''' <summary>
    ''' Loads a saved chart (.xcf) into the control. The chart script that SaveChart stored as the last
    ''' footer is taken off the control; with LoadChartInfo it replaces this chart's settings (and with
    ''' LoadSQLInfo its query too). The series drawn in the file are handed, in order, to this chart's
    ''' series, so that the next DrawChart keeps their look. With SetScriptAttributes the headers and
    ''' footers of the current script are put on the control.
    ''' </summary>
    Public Sub LoadLayoutFile(ByVal xc As Xceed.Chart.ChartControl, ByVal fname As String, ByVal LoadChartInfo As Boolean, ByVal LoadSQLInfo As Boolean, Optional ByVal SetScriptAttributes As Boolean = False)
        Try
            If fname = "" Then Exit Sub
            If IsDLFile(fname) Then
                fname = DLGetLocalFile(fname)
            End If
            If file_dir(fname) = "" Then
                fname = opt.querydir.value + "\" + fname
            End If
            xc.State.LoadFromFile(fname)
            layoutfile = fname
            chart3d_status = Chart3D(xc)

            Dim script As Xceed.Chart.Standard.ChartLabel = Nothing
            For Each lbl As Xceed.Chart.Standard.ChartLabel In xc.Labels
                If lbl.Text.Trim.StartsWith("--aqt chart") Then script = lbl
            Next
            If script IsNot Nothing Then
                xc.Labels.RemoveAsReferense(script)
                If LoadChartInfo Then FromScript(script.Text, LoadSQLInfo)
            End If

            If xc.Charts.Count > 0 Then
                Dim i As Integer = 0
                For Each chartseries As AQTChartSeries In chart_series_sorted()
                    If i < xc.Charts(0).Series.Count Then
                        chartseries.Series = xc.Charts(0).Series(i)
                    End If
                    i += 1
                Next
            End If

            If SetScriptAttributes Then
                For Each l As chart_label In labels
                    If l.lbl Is Nothing Then
                        If l.isheader Then
                            l.lbl = xc.Labels.AddHeader(l.labeltext)
                        Else
                            l.lbl = xc.Labels.AddFooter(l.labeltext)
                        End If
                    End If
                Next
            End If
            xc.Refresh()
        Catch ex As Exception
            err_msg_simple("AQTChart > LoadLayoutFile: ", ex.Message, fname)
        End Try
    End Sub
End Class
