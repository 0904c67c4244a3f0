Partial Friend Class dbaload

    ''' <summary>
    ''' Shows the key columns found for the target table (slot 3 of the key arrays) in the key box,
    ''' which set_options reads into load_options.update_pk.
    ''' </summary>
    Private Sub set_pk_list()
        txtkey.Text = pk_setcols(3)
    End Sub

End Class
