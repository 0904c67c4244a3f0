Friend Class aqt_batch_parms
End Class
