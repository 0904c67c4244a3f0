''' <summary>
''' Times a piece of work for the trace: the seconds since it was made, and the total seconds
''' spent in each of numevents events, each timed from BeforeEvent to AfterEvent.
''' </summary>
Friend Class AQTTimer
    Private total As Stopwatch = Stopwatch.StartNew()
    Private events() As Stopwatch

    Public Sub New(Optional ByVal numevents As Integer = 0)
        ReDim events(numevents)
        For i As Integer = 0 To numevents
            events(i) = New Stopwatch
        Next
    End Sub

    Public Sub BeforeEvent(ByVal eventno As Integer)
        events(eventno).Start()
    End Sub

    Public Sub AfterEvent(ByVal eventno As Integer)
        events(eventno).Stop()
    End Sub

    ''' <summary>
    ''' The seconds spent in the event so far.
    ''' </summary>
    Public Function EventTime(ByVal eventno As Integer) As Double
        Return events(eventno).Elapsed.TotalSeconds
    End Function

    ''' <summary>
    ''' The seconds since the timer was made, as "1.25 secs".
    ''' </summary>
    Public Function GetElapsed() As String
        Return total.Elapsed.TotalSeconds.ToString("0.00") & " secs"
    End Function
End Class
