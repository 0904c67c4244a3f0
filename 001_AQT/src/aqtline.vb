Friend Class aqtline
End Class
Friend Class rowclass
End Class
