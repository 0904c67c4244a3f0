''' <summary>
''' Where a window was last shown (window_info, saved in the registry under its tabkey): its
''' place, size, whether it was maximised, and the positions of its splitters.
''' </summary>
Friend Class AQTWindowInfo
    Public LeftPos As Integer
    Public Top As Integer
    Public Height As Integer
    Public Width As Integer
    Public Maximised As Boolean
    Public Dividor1 As Integer
    Public Dividor2 As Integer
    Public fType As Short
    Public tabkey As String = ""
    Public Initialized As Boolean ' read from the registry
    Public changed As Boolean ' to be saved

    ''' <summary>
    ''' The settings as "left,top,height,width,maximised,dividor1,dividor2".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return LeftPos & "," & Top & "," & Height & "," & Width & "," & IIf(Maximised, "Y", "N") & "," & Dividor1 & "," & Dividor2
    End Function

    ''' <summary>
    ''' Reads what ToString wrote; a value that the text lacks keeps what it was.
    ''' </summary>
    Public Sub FromString(ByVal s As String)
        If s Is Nothing OrElse s = "" Then Exit Sub
        Dim a() As String = Split(s, ",")
        If UBound(a) >= 0 AndAlso IsNumeric(a(0)) Then LeftPos = CInt(a(0))
        If UBound(a) >= 1 AndAlso IsNumeric(a(1)) Then Top = CInt(a(1))
        If UBound(a) >= 2 AndAlso IsNumeric(a(2)) Then Height = CInt(a(2))
        If UBound(a) >= 3 AndAlso IsNumeric(a(3)) Then Width = CInt(a(3))
        If UBound(a) >= 4 Then Maximised = (a(4) = "Y")
        If UBound(a) >= 5 AndAlso IsNumeric(a(5)) Then Dividor1 = CInt(a(5))
        If UBound(a) >= 6 AndAlso IsNumeric(a(6)) Then Dividor2 = CInt(a(6))
    End Sub
End Class
