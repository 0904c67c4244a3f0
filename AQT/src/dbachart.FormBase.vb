Partial Friend Class dbachart
    Inherits System.Windows.Forms.Form
End Class
