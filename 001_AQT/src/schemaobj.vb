Friend Class schemaobj
End Class
Friend Class schematab
End Class
