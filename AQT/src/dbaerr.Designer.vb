<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbaerr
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
        Me.comok = New System.Windows.Forms.Button
        Me.comview = New System.Windows.Forms.Button
        Me.lbltext = New System.Windows.Forms.Label
        Me.btncopy = New System.Windows.Forms.Button
        Me.btndbug = New System.Windows.Forms.Button
        Me.chkdbug = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'comok
        '
        Me.comok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comok.Location = New System.Drawing.Point(12, 172)
        Me.comok.Name = "comok"
        Me.comok.Size = New System.Drawing.Size(75, 23)
        Me.comok.TabIndex = 0
        Me.comok.Text = "OK"
        Me.comok.UseVisualStyleBackColor = True
        '
        'comview
        '
        Me.comview.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comview.Location = New System.Drawing.Point(315, 173)
        Me.comview.Name = "comview"
        Me.comview.Size = New System.Drawing.Size(75, 23)
        Me.comview.TabIndex = 1
        Me.comview.Text = "More..."
        Me.comview.UseVisualStyleBackColor = True
        '
        'lbltext
        '
        Me.lbltext.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbltext.Location = New System.Drawing.Point(12, 9)
        Me.lbltext.Name = "lbltext"
        Me.lbltext.Size = New System.Drawing.Size(388, 133)
        Me.lbltext.TabIndex = 2
        Me.lbltext.Text = "Label1"
        '
        'btncopy
        '
        Me.btncopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btncopy.Location = New System.Drawing.Point(112, 172)
        Me.btncopy.Name = "btncopy"
        Me.btncopy.Size = New System.Drawing.Size(75, 23)
        Me.btncopy.TabIndex = 3
        Me.btncopy.Text = "Copy Text"
        Me.btncopy.UseVisualStyleBackColor = True
        '
        'btndbug
        '
        Me.btndbug.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btndbug.Location = New System.Drawing.Point(214, 172)
        Me.btndbug.Name = "btndbug"
        Me.btndbug.Size = New System.Drawing.Size(75, 23)
        Me.btndbug.TabIndex = 4
        Me.btndbug.Text = "Debug File"
        Me.btndbug.UseVisualStyleBackColor = True
        '
        'chkdbug
        '
        Me.chkdbug.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkdbug.AutoSize = True
        Me.chkdbug.BackColor = System.Drawing.SystemColors.Control
        Me.chkdbug.ForeColor = System.Drawing.Color.Blue
        Me.chkdbug.Location = New System.Drawing.Point(16, 151)
        Me.chkdbug.Name = "chkdbug"
        Me.chkdbug.Size = New System.Drawing.Size(353, 17)
        Me.chkdbug.TabIndex = 5
        Me.chkdbug.Text = "Switch on Debug Mode (you will then have to reproduce the problem)"
        Me.chkdbug.UseVisualStyleBackColor = False
        '
        'dbaerr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 207)
        Me.Controls.Add(Me.chkdbug)
        Me.Controls.Add(Me.btndbug)
        Me.Controls.Add(Me.btncopy)
        Me.Controls.Add(Me.lbltext)
        Me.Controls.Add(Me.comview)
        Me.Controls.Add(Me.comok)
        Me.Name = "dbaerr"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AQT Error Message"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents comok As System.Windows.Forms.Button
    Friend WithEvents comview As System.Windows.Forms.Button
    Friend WithEvents lbltext As System.Windows.Forms.Label
    Friend WithEvents btncopy As System.Windows.Forms.Button
    Friend WithEvents btndbug As System.Windows.Forms.Button
    Friend WithEvents chkdbug As System.Windows.Forms.CheckBox
End Class
