Friend Class aqt_objtree
End Class
