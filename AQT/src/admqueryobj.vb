''' <summary>
''' One numbered query of a database's admin cfg (dbg.actions.admqueries). An action's query entry
''' (admquery) names it by number; a user's own text for the same number is a second entry with
''' userentry set, which is read in place of the system one.
''' </summary>
Friend Class admqueryobj
    Public queryno As Short
    Public userentry As Boolean
    Public sql As String = ""
    ''' <summary>The number of "?" markers in sql, each bound to one of the action's query parameters.</summary>
    Public numparms As Short
End Class
