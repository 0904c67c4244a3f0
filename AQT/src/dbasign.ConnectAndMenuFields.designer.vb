Partial Class dbasign
    Inherits System.Windows.Forms.Form

    Public WithEvents _lvdbs_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents lvdbs As System.Windows.Forms.ListView
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents fpdb As System.Windows.Forms.GroupBox
    Public WithEvents txtname As System.Windows.Forms.TextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents comsel As System.Windows.Forms.Button
    Public WithEvents txtfname As System.Windows.Forms.TextBox
    Public WithEvents txtconn As System.Windows.Forms.TextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents lstdriver As System.Windows.Forms.ListBox
    Public WithEvents fpconn As System.Windows.Forms.GroupBox
    Public WithEvents lbltsys As System.Windows.Forms.Label
    Public WithEvents lblmore As System.Windows.Forms.Label
    Public WithEvents lblsign As System.Windows.Forms.Label
    Public WithEvents menexit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mensamp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mennewt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menopt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menhelpq As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menwnew As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menhelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menhelp1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menreg As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents x As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menhom As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menforum As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menemail As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menhelp2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menabout As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menupd As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menhelpt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
End Class
