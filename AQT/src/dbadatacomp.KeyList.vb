Partial Friend Class dbadatacomp

    ''' <summary>
    ''' Shows the key columns found for source index (slot 3 of the key arrays) in its key box,
    ''' which the compare options read as pklist(index).
    ''' </summary>
    Private Sub set_pk_list(ByVal index As Short)
        txtpk(index).Text = pk_setcols(3)
    End Sub

End Class
