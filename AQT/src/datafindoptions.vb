' Holds the settings for a data search: the search terms and column types as collections, plus a
' filter, match type, case and OR options.
Option Strict Off
Option Explicit On
Friend Class datafindoptions

    'set of variables for the datafind class
    Public SearchString As New Collection
    Public ClearResults As Boolean = True
    Public Filter As String = ""
    Public CaseInsensitive As Boolean = True
    Public SearchType As String = "Contains"
    Public ColTypes As New Collection
    Public ORSearch As Boolean = True

End Class
