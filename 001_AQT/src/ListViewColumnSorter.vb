Friend Class ListViewColumnSorter
End Class
