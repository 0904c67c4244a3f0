Partial Class dbachart
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbseriestype As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtMonthStep As System.Windows.Forms.NumericUpDown
    Friend WithEvents ckbMonthStep As System.Windows.Forms.CheckBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents hsbBorderWidth As System.Windows.Forms.HScrollBar
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents commax As System.Windows.Forms.Button
    Friend WithEvents commin As System.Windows.Forms.Button
    Friend WithEvents pnlPoint As System.Windows.Forms.Panel
    Friend WithEvents gbpZAxis As System.Windows.Forms.GroupBox

    Friend WithEvents ckbPoint As System.Windows.Forms.CheckBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents btnLbelProp As System.Windows.Forms.Button
    Friend WithEvents chkSecondAxis As System.Windows.Forms.CheckBox
    Friend WithEvents menview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menchart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menref As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menpanel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menced As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menprint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents chkshadow As System.Windows.Forms.CheckBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Public WithEvents menfile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menlocked As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents cmbzaxis As System.Windows.Forms.ComboBox
    Friend WithEvents gpbPointProp As System.Windows.Forms.GroupBox
    Friend WithEvents btnPointsBorder As System.Windows.Forms.Button
    Friend WithEvents btnPointsColor As System.Windows.Forms.Button
    Friend WithEvents hsbPointsSize As System.Windows.Forms.HScrollBar
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents cmbPointType As System.Windows.Forms.ComboBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents pnlArea As System.Windows.Forms.Panel
    Friend WithEvents gpbArea As System.Windows.Forms.GroupBox
    Friend WithEvents chkAreaDropLines As System.Windows.Forms.CheckBox
    Friend WithEvents btnAreaBorder As System.Windows.Forms.Button
    Friend WithEvents btnAreaColor As System.Windows.Forms.Button
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents hsbAreaDepth As System.Windows.Forms.HScrollBar
    Friend WithEvents gpbYAxis As System.Windows.Forms.GroupBox
    Friend WithEvents btnYaxisTitle1 As System.Windows.Forms.Button
    Friend WithEvents btnYAxisText1 As System.Windows.Forms.Button

    Friend WithEvents lstAxes As System.Windows.Forms.ListBox
    Friend WithEvents txtaxistit As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents gbyScaleDate As System.Windows.Forms.GroupBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents hsbtitlepos As System.Windows.Forms.HScrollBar
    Friend WithEvents gbyLabel As System.Windows.Forms.GroupBox
    Friend WithEvents gbyData As System.Windows.Forms.GroupBox
    Friend WithEvents gbysource As System.Windows.Forms.GroupBox
    Friend WithEvents optsource2 As System.Windows.Forms.RadioButton
    Friend WithEvents optsource1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
