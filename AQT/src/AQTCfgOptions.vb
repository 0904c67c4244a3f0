''' <summary>An "options" line of a cfg file: a name (lower case) and its value.</summary>
Public Class AQTCfgOptions
    Public OptionName As String = ""
    Public OptionValue As String = ""
End Class
