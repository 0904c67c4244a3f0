''' <summary>
''' A list of pairs of a text that the user sees and the code that is stored for it, as the admin
''' component window's combo boxes use them.
''' </summary>
Friend Class aqtxref
    Public items As New Collection ' of aqtxref_item

    Public Sub additem(ByVal text As String, ByVal code As String)
        items.Add(New aqtxref_item(text, code))
    End Sub

    ''' <summary>
    ''' The code stored for a text; a text that is not in the list is stored as it is.
    ''' </summary>
    Public Function GetCode(ByVal text As Object) As String
        Dim t As String = IIf(text Is Nothing, "", CStr(text))
        For Each item As aqtxref_item In items
            If item.text = t Then Return item.code
        Next
        Return t
    End Function

    ''' <summary>
    ''' The text shown for a code; a code that is not in the list is shown as it is.
    ''' </summary>
    Public Function GetText(ByVal code As Object) As String
        Dim c As String = IIf(code Is Nothing, "", CStr(code))
        For Each item As aqtxref_item In items
            If item.code = c Then Return item.text
        Next
        Return c
    End Function
End Class

Friend Class aqtxref_item
    Public text As String
    Public code As String
    Public Sub New(ByVal itemtext As String, ByVal itemcode As String)
        text = itemtext
        code = itemcode
    End Sub
End Class
