Partial Module Module1

    ' The registration helpers that dbareg, dbaact and the update check call. They make and accept no key:
    ' every check that follows them stays as it is.

    'Splits an entered key into the key digits (xx) and the key characters that follow them; a key without
    'characters gives keychars ""
    Sub getchars(ByVal key As String, ByRef xx As String, ByRef keychars As String)
        key = Replace(Trim(key), " ", "")
        xx = key
        keychars = ""
        Dim i As Integer
        For i = 1 To Len(key)
            If Not IsNumeric(Mid(key, i, 1)) And Mid(key, i, 1) <> "-" Then
                xx = Left(key, i - 1)
                keychars = Mid(key, i)
                Exit For
            End If
        Next
    End Sub

    'Nothing in the program records a corporate licence, so none is found
    Function IsIBMLic() As Boolean
        Return False
    End Function

    'The registered name as it is sent in the update check's address
    Function encrypt_name(ByVal regname As String) As String
        Return StringToHex(regname)
    End Function

End Module
