<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbabatchadd
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Config1 As Syncfusion.Windows.Forms.Edit.Implementation.Config.Config = New Syncfusion.Windows.Forms.Edit.Implementation.Config.Config
        Me.tc = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.gpsched = New System.Windows.Forms.GroupBox
        Me.chksched = New System.Windows.Forms.CheckBox
        Me.txtdesc = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtname = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.ec = New Syncfusion.Windows.Forms.Edit.EditControl
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btncan = New System.Windows.Forms.Button
        Me.btnsave = New System.Windows.Forms.Button
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.statmsg = New System.Windows.Forms.ToolStripStatusLabel
        Me.tc.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.gpsched.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.ec, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tc
        '
        Me.tc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tc.Controls.Add(Me.TabPage1)
        Me.tc.Controls.Add(Me.TabPage2)
        Me.tc.Location = New System.Drawing.Point(12, 12)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(766, 461)
        Me.tc.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.gpsched)
        Me.TabPage1.Controls.Add(Me.txtdesc)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtname)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(758, 435)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Details"
        '
        'gpsched
        '
        Me.gpsched.Controls.Add(Me.chksched)
        Me.gpsched.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpsched.Location = New System.Drawing.Point(19, 179)
        Me.gpsched.Name = "gpsched"
        Me.gpsched.Size = New System.Drawing.Size(625, 174)
        Me.gpsched.TabIndex = 6
        Me.gpsched.TabStop = False
        Me.gpsched.Text = "Schedule"
        '
        'chksched
        '
        Me.chksched.AutoSize = True
        Me.chksched.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksched.Location = New System.Drawing.Point(16, 31)
        Me.chksched.Name = "chksched"
        Me.chksched.Size = New System.Drawing.Size(238, 18)
        Me.chksched.TabIndex = 5
        Me.chksched.Text = "Run the script on a regular basis?"
        Me.chksched.UseVisualStyleBackColor = True
        '
        'txtdesc
        '
        Me.txtdesc.Location = New System.Drawing.Point(118, 50)
        Me.txtdesc.Multiline = True
        Me.txtdesc.Name = "txtdesc"
        Me.txtdesc.Size = New System.Drawing.Size(526, 75)
        Me.txtdesc.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 14)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Description"
        '
        'txtname
        '
        Me.txtname.Location = New System.Drawing.Point(118, 18)
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(215, 20)
        Me.txtname.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Script Name"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ec)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(758, 435)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Script"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ec
        '
        Me.ec.AllowDrop = True
        Me.ec.BackColor = System.Drawing.Color.Transparent
        Me.ec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ec.CodeSnipptSize = New System.Drawing.Size(100, 100)
        Me.ec.Configurator = Config1
        Me.ec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ec.IndicatorMarginBackColor = System.Drawing.Color.Empty
        Me.ec.LineNumbersFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ec.Location = New System.Drawing.Point(3, 3)
        Me.ec.Name = "ec"
        Me.ec.RenderRightToLeft = False
        Me.ec.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ec.SelectionTextColor = System.Drawing.Color.MediumBlue
        Me.ec.Size = New System.Drawing.Size(752, 429)
        Me.ec.StatusBarSettings.CoordsPanel.Width = 140
        Me.ec.StatusBarSettings.EncodingPanel.Width = 89
        Me.ec.StatusBarSettings.FileNamePanel.Width = 100
        Me.ec.StatusBarSettings.InsertPanel.Width = 33
        Me.ec.StatusBarSettings.Offcie2007ColorScheme = Syncfusion.Windows.Forms.Office2007Theme.Blue
        Me.ec.StatusBarSettings.Offcie2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.ec.StatusBarSettings.StatusPanel.Width = 70
        Me.ec.StatusBarSettings.TextPanel.AutoSize = True
        Me.ec.StatusBarSettings.TextPanel.Width = 6
        Me.ec.StatusBarSettings.VisualStyle = Syncfusion.Windows.Forms.Tools.Controls.StatusBar.VisualStyle.Office2007
        Me.ec.TabIndex = 33
        Me.ec.Text = ""
        Me.ec.UseXPStyleBorder = True
        Me.ec.VisualColumn = 1
        Me.ec.WordWrap = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.btncan)
        Me.Panel1.Controls.Add(Me.btnsave)
        Me.Panel1.Location = New System.Drawing.Point(16, 479)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(758, 36)
        Me.Panel1.TabIndex = 1
        '
        'btncan
        '
        Me.btncan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btncan.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncan.Location = New System.Drawing.Point(657, 2)
        Me.btncan.Name = "btncan"
        Me.btncan.Size = New System.Drawing.Size(98, 31)
        Me.btncan.TabIndex = 1
        Me.btncan.Text = "Cancel"
        Me.btncan.UseVisualStyleBackColor = True
        '
        'btnsave
        '
        Me.btnsave.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsave.Location = New System.Drawing.Point(3, 3)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(98, 31)
        Me.btnsave.TabIndex = 0
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statmsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 523)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(790, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'statmsg
        '
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(775, 17)
        Me.statmsg.Spring = True
        Me.statmsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dbabatchadd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(790, 545)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tc)
        Me.Name = "dbabatchadd"
        Me.Text = "Create Batch Script"
        Me.tc.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.gpsched.ResumeLayout(False)
        Me.gpsched.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.ec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents chksched As System.Windows.Forms.CheckBox
    Friend WithEvents txtdesc As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents gpsched As System.Windows.Forms.GroupBox
    Friend WithEvents btncan As Button
    Friend WithEvents btnsave As Button
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents statmsg As ToolStripStatusLabel
    Friend WithEvents ec As Syncfusion.Windows.Forms.Edit.EditControl
End Class
