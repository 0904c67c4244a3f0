<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbamovecopy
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
        Me.tv = New System.Windows.Forms.TreeView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.comok = New System.Windows.Forms.Button()
        Me.btncan = New System.Windows.Forms.Button()
        Me.rbmove = New System.Windows.Forms.RadioButton()
        Me.rbcopy = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'tv
        '
        Me.tv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tv.Location = New System.Drawing.Point(23, 46)
        Me.tv.Name = "tv"
        Me.tv.Size = New System.Drawing.Size(273, 314)
        Me.tv.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(26, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(171, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Select folder to move/copy "
        '
        'comok
        '
        Me.comok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comok.Location = New System.Drawing.Point(23, 396)
        Me.comok.Name = "comok"
        Me.comok.Size = New System.Drawing.Size(81, 35)
        Me.comok.TabIndex = 2
        Me.comok.Text = "OK"
        Me.comok.UseVisualStyleBackColor = True
        '
        'btncan
        '
        Me.btncan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btncan.Location = New System.Drawing.Point(215, 396)
        Me.btncan.Name = "btncan"
        Me.btncan.Size = New System.Drawing.Size(81, 35)
        Me.btncan.TabIndex = 3
        Me.btncan.Text = "Cancel"
        Me.btncan.UseVisualStyleBackColor = True
        '
        'rbmove
        '
        Me.rbmove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rbmove.AutoSize = True
        Me.rbmove.Checked = True
        Me.rbmove.Location = New System.Drawing.Point(28, 369)
        Me.rbmove.Name = "rbmove"
        Me.rbmove.Size = New System.Drawing.Size(71, 17)
        Me.rbmove.TabIndex = 4
        Me.rbmove.TabStop = True
        Me.rbmove.Text = "Move File"
        Me.rbmove.UseVisualStyleBackColor = True
        '
        'rbcopy
        '
        Me.rbcopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rbcopy.AutoSize = True
        Me.rbcopy.Location = New System.Drawing.Point(120, 369)
        Me.rbcopy.Name = "rbcopy"
        Me.rbcopy.Size = New System.Drawing.Size(68, 17)
        Me.rbcopy.TabIndex = 5
        Me.rbcopy.Text = "Copy File"
        Me.rbcopy.UseVisualStyleBackColor = True
        '
        'dbamovecopy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(323, 443)
        Me.Controls.Add(Me.rbcopy)
        Me.Controls.Add(Me.rbmove)
        Me.Controls.Add(Me.btncan)
        Me.Controls.Add(Me.comok)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tv)
        Me.Name = "dbamovecopy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "dbamovecopy"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tv As System.Windows.Forms.TreeView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents comok As System.Windows.Forms.Button
    Friend WithEvents btncan As System.Windows.Forms.Button
    Friend WithEvents rbmove As System.Windows.Forms.RadioButton
    Friend WithEvents rbcopy As System.Windows.Forms.RadioButton
End Class
