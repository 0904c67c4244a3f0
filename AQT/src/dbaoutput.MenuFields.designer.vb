Partial Class dbaoutput
    Inherits System.Windows.Forms.Form

    Public WithEvents meng As ToolStripMenuItem
    Public WithEvents x1 As ToolStripSeparator
    Public WithEvents menfast As ToolStripMenuItem
    Public WithEvents x As ToolStripSeparator
    Public WithEvents ment As ToolStripMenuItem
    Public WithEvents menhelp As ToolStripMenuItem
    Public WithEvents menhelpt As ToolStripMenuItem
    Public WithEvents MainMenu1 As MenuStrip
End Class
