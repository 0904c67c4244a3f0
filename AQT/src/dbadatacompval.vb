''' <summary>
''' Two compared values side by side (a data compare's or an object compare's cell): whether they
''' match, under the compare's match-case option, and where they first differ.
''' </summary>
Partial Friend Class dbadatacompval

    ''' <summary>
    ''' When False, show_diff upper-cases both values with the invariant culture before comparing,
    ''' so "abc" and "ABC" match and the result text adds "(case ignored)".
    ''' </summary>
    Public compare_case As Boolean = True
    ''' <summary>
    ''' The two plain texts captured when the window becomes visible; the hex toggle rebuilds both
    ''' boxes from these, so switching back from hex loses nothing.
    ''' </summary>
    Private vals(1) As String

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Index 0 gives the first box; any other index, negatives included, gives the second.
    ''' </summary>
    Public Function unival(ByVal index As Short) As System.Windows.Forms.TextBox
        Select Case index
            Case 0 : Return _unival_0
            Case Else
                Return _unival_1
        End Select
    End Function

    Public Sub setvars(ByVal v1 As Object, ByVal v2 As Object)
        _unival_0.Text = value_text(v1)
        _unival_1.Text = value_text(v2)
    End Sub

    ''' <summary>
    ''' Nothing and DBNull both become an empty string, so a null compares equal to an empty value.
    ''' </summary>
    Private Function value_text(ByVal v As Object) As String
        If v Is Nothing OrElse IsDBNull(v) Then Return ""
        Return v.ToString
    End Function

    Private Sub dbadatacompval_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initialise_form(Me, False)
    End Sub

    '--Compared at each showing: the default instance is shown again and again.
    Private Sub dbadatacompval_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Not Visible Then Exit Sub
        vals(0) = _unival_0.Text
        vals(1) = _unival_1.Text
        ' If the hex view was left ticked, unticking it raises CheckedChanged, which puts the
        ' plain texts back from vals; show_diff then runs either way.
        chkhex.Checked = False
        show_diff()
    End Sub

    Private Sub show_diff()
        Dim a As String = vals(0), b As String = vals(1)
        If Not compare_case Then
            a = a.ToUpperInvariant
            b = b.ToUpperInvariant
        End If
        Dim n As Integer = 0
        ' n ends at the first differing position or at the end of the shorter string; "abcd"
        ' against "abXd" stops at n = 2, reported as character 3.
        Do While n < a.Length And n < b.Length
            If a(n) <> b(n) Then Exit Do
            n += 1
        Loop
        ' A match needs both strings to end exactly at n; "abc" against "abcd" stops at n = 3 and
        ' is reported as differing at character 4, lengths 3 and 4.
        If n = a.Length And n = b.Length Then
            lblresult.Text = "The values match" & IIf(compare_case, "", " (case ignored)")
            Exit Sub
        End If
        lblresult.Text = "The values differ at character " & (n + 1) & " (lengths " & a.Length & " and " & b.Length & ")"
        If chkhex.Checked Then n = n * 3 ' two hex digits and a space a character
        For Each t As TextBox In New TextBox() {_unival_0, _unival_1}
            ' A box whose text ends before the position, such as the shorter value when it is a
            ' prefix of the other, gets no selection.
            If n < t.Text.Length Then
                t.Select(n, 1)
                t.ScrollToCaret()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Swaps both boxes between the plain texts and their hex form, then marks the first difference
    ''' again in the new layout.
    ''' </summary>
    Private Sub chkhex_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkhex.CheckedChanged
        If chkhex.Checked Then
            _unival_0.Text = StringToHex(vals(0), 0, True)
            _unival_1.Text = StringToHex(vals(1), 0, True)
        Else
            _unival_0.Text = vals(0)
            _unival_1.Text = vals(1)
        End If
        show_diff()
    End Sub

    Private Sub comclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comclose.Click
        Me.Close()
    End Sub
End Class
