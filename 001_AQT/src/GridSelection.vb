Friend Class GridSelection
End Class
