''' <summary>
''' Keeps per-button size, hover state and a saved tooltip for a form. GetSize returns originalsize
''' for normal buttons; for narrow ones it returns textsize with a floor of 40, so a textsize of 25
''' yields 40.
''' </summary>
Public Class buttontag
    Public f As Form
    Public textsize As Short
    Public originalsize As Short
    Public MouseIsOver As Boolean
    Public SaveToolTip As String
    Public Sub New(ByVal frm As Form)
        f = frm
        textsize = 0
        originalsize = 0
        MouseIsOver = False
        SaveToolTip = ""
    End Sub
    Public Function GetSize(ByVal NarrowButton As Boolean) As Short
        If NarrowButton Then
            If textsize < 40 Then
                Return 40
            Else
                Return textsize
            End If
        Else
            Return originalsize
        End If
    End Function
End Class
