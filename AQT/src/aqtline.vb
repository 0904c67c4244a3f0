''' <summary>
''' The line that the query builder draws between the columns of a join, on the panel that holds
''' the table boxes. A self join goes out to the left of the box and back.
''' </summary>
Friend Class aqtline
    Private WithEvents canvas As Control
    Private pts() As Point

    Public Sub New(ByVal parent As Control, ByVal pt1 As Point, ByVal pt2 As Point, ByVal selfjoin As Boolean)
        canvas = parent
        MoveLine(pt1, pt2, selfjoin)
    End Sub

    ''' <summary>
    ''' Puts the line between the two points; the panel is drawn again only when it moved.
    ''' </summary>
    Public Sub MoveLine(ByVal pt1 As Point, ByVal pt2 As Point, ByVal selfjoin As Boolean)
        Dim newpts() As Point
        If selfjoin Then
            Dim x As Integer = Math.Min(pt1.X, pt2.X) - 20
            newpts = New Point() {pt1, New Point(x, pt1.Y), New Point(x, pt2.Y), pt2}
        Else
            newpts = New Point() {pt1, pt2}
        End If
        If pts IsNot Nothing AndAlso pts.SequenceEqual(newpts) Then Exit Sub
        pts = newpts
        If canvas IsNot Nothing Then canvas.Invalidate()
    End Sub

    ''' <summary>
    ''' The distance in pixels from p to the nearest point of the line.
    ''' </summary>
    Public Function DistanceFromLine(ByVal p As Point) As Double
        Dim best As Double = Double.MaxValue
        For i As Integer = 0 To pts.Length - 2
            best = Math.Min(best, segment_distance(p, pts(i), pts(i + 1)))
        Next
        Return best
    End Function

    ''' <summary>
    ''' Takes the line off the panel.
    ''' </summary>
    Public Sub Remove()
        If canvas IsNot Nothing Then canvas.Invalidate()
        canvas = Nothing
    End Sub

    Private Shared Function segment_distance(ByVal p As Point, ByVal a As Point, ByVal b As Point) As Double
        Dim dx As Double = b.X - a.X, dy As Double = b.Y - a.Y
        Dim len2 As Double = dx * dx + dy * dy
        Dim t As Double = 0
        If len2 > 0 Then t = Math.Max(0, Math.Min(1, ((p.X - a.X) * dx + (p.Y - a.Y) * dy) / len2))
        Dim cx As Double = a.X + t * dx - p.X, cy As Double = a.Y + t * dy - p.Y
        Return Math.Sqrt(cx * cx + cy * cy)
    End Function

    Private Sub canvas_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles canvas.Paint
        If pts Is Nothing Then Exit Sub
        Using pen As New Pen(Color.Black, 2)
            e.Graphics.DrawLines(pen, pts)
        End Using
    End Sub
End Class

''' <summary>
''' A file row of the saved queries window with its old and new name while files are renamed.
''' </summary>
Friend Class rowclass
    Public dr As Xceed.Grid.DataRow
    Public s1 As String ' the old name
    Public s2 As String ' the new name, blank where the rename failed
    Public Sub New(ByVal row As Xceed.Grid.DataRow, ByVal oldname As String, ByVal newname As String)
        dr = row
        s1 = oldname
        s2 = newname
    End Sub
End Class
