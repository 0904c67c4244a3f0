<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbaudr
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Public WithEvents lvudr As System.Windows.Forms.ListView
    Friend WithEvents coltab As System.Windows.Forms.ColumnHeader
    Friend WithEvents colreltab As System.Windows.Forms.ColumnHeader
    Friend WithEvents colcols As System.Windows.Forms.ColumnHeader
    Friend WithEvents colrelcols As System.Windows.Forms.ColumnHeader
    Friend WithEvents colalias As System.Windows.Forms.ColumnHeader
    Friend WithEvents colwhere As System.Windows.Forms.ColumnHeader
    Friend WithEvents coldesc As System.Windows.Forms.ColumnHeader
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txttab As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents txtreltab As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtcols As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents txtrelcols As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents txtalias As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents txtwhere As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents txtdesc As System.Windows.Forms.TextBox
    Public WithEvents comadd As System.Windows.Forms.Button
    Public WithEvents commod As System.Windows.Forms.Button
    Public WithEvents comdel As System.Windows.Forms.Button
    Public WithEvents comok As System.Windows.Forms.Button
    Public WithEvents comcan As System.Windows.Forms.Button
    Public WithEvents statmsg As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lvudr = New System.Windows.Forms.ListView
        Me.coltab = New System.Windows.Forms.ColumnHeader
        Me.colreltab = New System.Windows.Forms.ColumnHeader
        Me.colcols = New System.Windows.Forms.ColumnHeader
        Me.colrelcols = New System.Windows.Forms.ColumnHeader
        Me.colalias = New System.Windows.Forms.ColumnHeader
        Me.colwhere = New System.Windows.Forms.ColumnHeader
        Me.coldesc = New System.Windows.Forms.ColumnHeader
        Me.Label1 = New System.Windows.Forms.Label
        Me.txttab = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtreltab = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtcols = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtrelcols = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtalias = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtwhere = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtdesc = New System.Windows.Forms.TextBox
        Me.comadd = New System.Windows.Forms.Button
        Me.commod = New System.Windows.Forms.Button
        Me.comdel = New System.Windows.Forms.Button
        Me.comok = New System.Windows.Forms.Button
        Me.comcan = New System.Windows.Forms.Button
        Me.statmsg = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.statmsg.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvudr
        '
        Me.lvudr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvudr.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.coltab, Me.colreltab, Me.colcols, Me.colrelcols, Me.colalias, Me.colwhere, Me.coldesc})
        Me.lvudr.FullRowSelect = True
        Me.lvudr.HideSelection = False
        Me.lvudr.Location = New System.Drawing.Point(8, 8)
        Me.lvudr.Name = "lvudr"
        Me.lvudr.Size = New System.Drawing.Size(680, 198)
        Me.lvudr.TabIndex = 0
        Me.lvudr.View = System.Windows.Forms.View.Details
        Me.coltab.Text = "Table"
        Me.coltab.Width = 110
        Me.colreltab.Text = "Related Table"
        Me.colreltab.Width = 110
        Me.colcols.Text = "Cols"
        Me.colcols.Width = 90
        Me.colrelcols.Text = "Related Cols"
        Me.colrelcols.Width = 90
        Me.colalias.Text = "Alias"
        Me.colalias.Width = 60
        Me.colwhere.Text = "Where"
        Me.colwhere.Width = 100
        Me.coldesc.Text = "Desc"
        Me.coldesc.Width = 110
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(8, 219)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 17)
        Me.Label1.Text = "Table:"
        '
        'txttab
        '
        Me.txttab.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txttab.Location = New System.Drawing.Point(112, 216)
        Me.txttab.Name = "txttab"
        Me.txttab.Size = New System.Drawing.Size(232, 20)
        Me.txttab.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(352, 219)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 17)
        Me.Label2.Text = "Related table:"
        '
        'txtreltab
        '
        Me.txtreltab.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtreltab.Location = New System.Drawing.Point(456, 216)
        Me.txtreltab.Name = "txtreltab"
        Me.txtreltab.Size = New System.Drawing.Size(232, 20)
        Me.txtreltab.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(8, 247)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 17)
        Me.Label3.Text = "Columns (a,b):"
        '
        'txtcols
        '
        Me.txtcols.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtcols.Location = New System.Drawing.Point(112, 244)
        Me.txtcols.Name = "txtcols"
        Me.txtcols.Size = New System.Drawing.Size(232, 20)
        Me.txtcols.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Location = New System.Drawing.Point(352, 247)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 17)
        Me.Label4.Text = "Related columns:"
        '
        'txtrelcols
        '
        Me.txtrelcols.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtrelcols.Location = New System.Drawing.Point(456, 244)
        Me.txtrelcols.Name = "txtrelcols"
        Me.txtrelcols.Size = New System.Drawing.Size(232, 20)
        Me.txtrelcols.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.Location = New System.Drawing.Point(8, 275)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 17)
        Me.Label5.Text = "Alias:"
        '
        'txtalias
        '
        Me.txtalias.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtalias.Location = New System.Drawing.Point(112, 272)
        Me.txtalias.Name = "txtalias"
        Me.txtalias.Size = New System.Drawing.Size(232, 20)
        Me.txtalias.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.Location = New System.Drawing.Point(352, 275)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 17)
        Me.Label6.Text = "Where:"
        '
        'txtwhere
        '
        Me.txtwhere.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtwhere.Location = New System.Drawing.Point(456, 272)
        Me.txtwhere.Name = "txtwhere"
        Me.txtwhere.Size = New System.Drawing.Size(232, 20)
        Me.txtwhere.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.Location = New System.Drawing.Point(8, 303)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 17)
        Me.Label7.Text = "Description:"
        '
        'txtdesc
        '
        Me.txtdesc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtdesc.Location = New System.Drawing.Point(112, 300)
        Me.txtdesc.Name = "txtdesc"
        Me.txtdesc.Size = New System.Drawing.Size(232, 20)
        Me.txtdesc.TabIndex = 7
        '
        'comadd
        '
        Me.comadd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comadd.Location = New System.Drawing.Point(8, 330)
        Me.comadd.Name = "comadd"
        Me.comadd.Size = New System.Drawing.Size(75, 25)
        Me.comadd.TabIndex = 10
        Me.comadd.Text = "Add"
        '
        'commod
        '
        Me.commod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.commod.Location = New System.Drawing.Point(89, 330)
        Me.commod.Name = "commod"
        Me.commod.Size = New System.Drawing.Size(75, 25)
        Me.commod.TabIndex = 11
        Me.commod.Text = "Replace"
        '
        'comdel
        '
        Me.comdel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comdel.Location = New System.Drawing.Point(170, 330)
        Me.comdel.Name = "comdel"
        Me.comdel.Size = New System.Drawing.Size(75, 25)
        Me.comdel.TabIndex = 12
        Me.comdel.Text = "Delete"
        '
        'comok
        '
        Me.comok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comok.Location = New System.Drawing.Point(532, 330)
        Me.comok.Name = "comok"
        Me.comok.Size = New System.Drawing.Size(75, 25)
        Me.comok.TabIndex = 13
        Me.comok.Text = "Save"
        '
        'comcan
        '
        Me.comcan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comcan.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comcan.Location = New System.Drawing.Point(613, 330)
        Me.comcan.Name = "comcan"
        Me.comcan.Size = New System.Drawing.Size(75, 25)
        Me.comcan.TabIndex = 14
        Me.comcan.Text = "Cancel"
        '
        'statmsg
        '
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.statmsg.Location = New System.Drawing.Point(0, 362)
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(696, 22)
        Me.statmsg.TabIndex = 20
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        '
        'dbaudr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.comcan
        Me.ClientSize = New System.Drawing.Size(696, 384)
        Me.Controls.Add(Me.lvudr)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txttab)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtreltab)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtcols)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtrelcols)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtalias)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtwhere)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtdesc)
        Me.Controls.Add(Me.comadd)
        Me.Controls.Add(Me.commod)
        Me.Controls.Add(Me.comdel)
        Me.Controls.Add(Me.comok)
        Me.Controls.Add(Me.comcan)
        Me.Controls.Add(Me.statmsg)
        Me.MinimizeBox = False
        Me.Name = "dbaudr"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "User Defined Relationships"
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
