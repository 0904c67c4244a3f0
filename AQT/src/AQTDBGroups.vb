''' <summary>The groups of the open databases (DB_Groups): one per connection, each with its cfg file.</summary>
Public Class AQTDBGroups
    Private groups As New List(Of aqtdbinterface.AQTDBGroup)

    Public Sub Add(ByVal dbg As aqtdbinterface.AQTDBGroup)
        groups.Add(dbg)
    End Sub

    Public Sub Remove(ByVal dbg As aqtdbinterface.AQTDBGroup)
        groups.Remove(dbg)
    End Sub

    ''' <summary>The first group loaded from this cfg file (names compared in any case), or Nothing.</summary>
    Public Function GetGroupwithCfgFile(ByVal inifile As String) As aqtdbinterface.AQTDBGroup
        For Each dbg As aqtdbinterface.AQTDBGroup In groups
            If StrComp(dbg.inifile, inifile, CompareMethod.Text) = 0 Then Return dbg
        Next
        Return Nothing
    End Function
End Class
