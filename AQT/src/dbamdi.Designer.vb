Partial Class dbamdi
    Inherits System.Windows.Forms.Form

    Public WithEvents _menalign_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menalign_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents x4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _mentit_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mentit_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menoptx As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menrt As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _menalignn_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menalignn_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menalignn_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mena As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents x7 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mentiles As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menclose As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mensbc As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menrename As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menstate_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menstate_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menstate_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menxbc As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menbutclose As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
End Class
