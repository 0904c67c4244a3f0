Partial Class dbaoutput
    Inherits System.Windows.Forms.Form

    Public WithEvents chktunicode As System.Windows.Forms.CheckBox

    Public WithEvents chknew As System.Windows.Forms.CheckBox

    Friend WithEvents txtxlpwd As System.Windows.Forms.TextBox

    Public WithEvents Label24 As System.Windows.Forms.Label

    Friend WithEvents cmbxl As System.Windows.Forms.ComboBox

    Public WithEvents chkxlnative As System.Windows.Forms.CheckBox

    Public WithEvents Label25 As System.Windows.Forms.Label

    Public WithEvents Label28 As System.Windows.Forms.Label

    Public WithEvents Label27 As System.Windows.Forms.Label

    Friend WithEvents chkhex00 As System.Windows.Forms.CheckBox

    Public WithEvents comgoto As System.Windows.Forms.Button

    Friend WithEvents chkprompt As System.Windows.Forms.CheckBox

    Public WithEvents chklobqual As System.Windows.Forms.CheckBox

    Public WithEvents chkxlpwdo As System.Windows.Forms.CheckBox

    Public WithEvents Label30 As System.Windows.Forms.Label

    Friend WithEvents txtmacro As System.Windows.Forms.TextBox

    Public WithEvents Label29 As System.Windows.Forms.Label

    Friend WithEvents chkspace As System.Windows.Forms.CheckBox

    Friend WithEvents grpDL As System.Windows.Forms.GroupBox

    Friend WithEvents txtDLdesc As System.Windows.Forms.TextBox

    Public WithEvents Label32 As System.Windows.Forms.Label

    Friend WithEvents txtDLprof As System.Windows.Forms.TextBox

    Public WithEvents Label31 As System.Windows.Forms.Label

    Friend WithEvents txtDLprop As System.Windows.Forms.TextBox

    Friend WithEvents txtDLkey As System.Windows.Forms.TextBox

    Public WithEvents Label34 As System.Windows.Forms.Label

    Public WithEvents Label33 As System.Windows.Forms.Label

    Friend WithEvents cmbDLmode As System.Windows.Forms.ComboBox

    Public WithEvents Label35 As System.Windows.Forms.Label

    Friend WithEvents cmbfile As System.Windows.Forms.ComboBox

    Friend WithEvents cmbencoding As System.Windows.Forms.ComboBox

    Friend WithEvents Label36 As System.Windows.Forms.Label

    Friend WithEvents Label38 As System.Windows.Forms.Label

    Public WithEvents txtmaxrows As System.Windows.Forms.TextBox

    Friend WithEvents Label37 As System.Windows.Forms.Label

    Friend WithEvents chkmultfiles As System.Windows.Forms.CheckBox

    Friend WithEvents tab_tables As System.Windows.Forms.TabPage

    Friend WithEvents btnsel1 As System.Windows.Forms.Button

    Friend WithEvents Label39 As System.Windows.Forms.Label

    Friend WithEvents txtschema1 As System.Windows.Forms.TextBox

    Friend WithEvents chkshowsel As System.Windows.Forms.CheckBox

    Friend WithEvents txtfilter As System.Windows.Forms.TextBox

    Private WithEvents xg As Xceed.Grid.GridControl

    Friend WithEvents statstrip As System.Windows.Forms.StatusStrip

    Friend WithEvents statmsg As System.Windows.Forms.ToolStripStatusLabel

    Friend WithEvents btnselnone As System.Windows.Forms.Button

    Friend WithEvents btnselall As System.Windows.Forms.Button

    Public WithEvents btnabort As System.Windows.Forms.Button

    Friend WithEvents chkerr As System.Windows.Forms.CheckBox

    Friend WithEvents Panel1 As System.Windows.Forms.Panel

    Friend WithEvents Label40 As System.Windows.Forms.Label

    Friend WithEvents btnreset As System.Windows.Forms.Button

    Friend WithEvents chksaveatend As System.Windows.Forms.CheckBox

    Friend WithEvents txtdesc As System.Windows.Forms.TextBox

    Friend WithEvents lbldesc As System.Windows.Forms.Label

    Public WithEvents btnrecdir As System.Windows.Forms.Button

    Friend WithEvents cmbdir As System.Windows.Forms.ListBox
End Class
