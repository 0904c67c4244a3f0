''' <summary>
''' An entry of a list or combo box: the text that the box shows and the object it stands for.
''' </summary>
Public Class ListItemObj
    Public Value As String ' the text shown
    Public Data As Object ' the object behind the entry
    Public Sub New(ByVal text As String, ByVal itemdata As Object)
        Value = text
        Data = itemdata
    End Sub
    Public Overrides Function ToString() As String
        Return Value
    End Function
End Class
