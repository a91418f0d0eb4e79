<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInOrOut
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
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnIn = New System.Windows.Forms.Button()
        Me.btnOut = New System.Windows.Forms.Button()
        Me.btnMgrIn = New System.Windows.Forms.Button()
        Me.btnMgrOut = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(376, 33)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Time Clock"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnIn
        '
        Me.btnIn.BackColor = System.Drawing.Color.Transparent
        Me.btnIn.BackgroundImage = My.Resources.Resources.menu_green
        Me.btnIn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnIn.FlatAppearance.BorderSize = 0
        Me.btnIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIn.Location = New System.Drawing.Point(16, 55)
        Me.btnIn.Name = "btnIn"
        Me.btnIn.Size = New System.Drawing.Size(180, 65)
        Me.btnIn.TabIndex = 1
        Me.btnIn.Text = "Clock In"
        Me.btnIn.UseVisualStyleBackColor = False
        '
        'btnOut
        '
        Me.btnOut.BackColor = System.Drawing.Color.Transparent
        Me.btnOut.BackgroundImage = My.Resources.Resources.menu_red
        Me.btnOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOut.FlatAppearance.BorderSize = 0
        Me.btnOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOut.Location = New System.Drawing.Point(204, 55)
        Me.btnOut.Name = "btnOut"
        Me.btnOut.Size = New System.Drawing.Size(180, 65)
        Me.btnOut.TabIndex = 2
        Me.btnOut.Text = "Clock Out"
        Me.btnOut.UseVisualStyleBackColor = False
        '
        'btnMgrIn
        '
        Me.btnMgrIn.BackColor = System.Drawing.Color.Transparent
        Me.btnMgrIn.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnMgrIn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMgrIn.FlatAppearance.BorderSize = 0
        Me.btnMgrIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMgrIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMgrIn.Location = New System.Drawing.Point(16, 128)
        Me.btnMgrIn.Name = "btnMgrIn"
        Me.btnMgrIn.Size = New System.Drawing.Size(180, 65)
        Me.btnMgrIn.TabIndex = 3
        Me.btnMgrIn.Text = "Manager Clock In"
        Me.btnMgrIn.UseVisualStyleBackColor = False
        '
        'btnMgrOut
        '
        Me.btnMgrOut.BackColor = System.Drawing.Color.Transparent
        Me.btnMgrOut.BackgroundImage = My.Resources.Resources.menu_dblue
        Me.btnMgrOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMgrOut.FlatAppearance.BorderSize = 0
        Me.btnMgrOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMgrOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMgrOut.Location = New System.Drawing.Point(204, 128)
        Me.btnMgrOut.Name = "btnMgrOut"
        Me.btnMgrOut.Size = New System.Drawing.Size(180, 65)
        Me.btnMgrOut.TabIndex = 4
        Me.btnMgrOut.Text = "Manager Clock Out"
        Me.btnMgrOut.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.BackgroundImage = My.Resources.Resources.menu_orange
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(150, 205)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 75)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'frmInOrOut
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Yellow
        Me.BackgroundImage = My.Resources.Resources.password2
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnMgrOut)
        Me.Controls.Add(Me.btnMgrIn)
        Me.Controls.Add(Me.btnOut)
        Me.Controls.Add(Me.btnIn)
        Me.Controls.Add(Me.Label4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmInOrOut"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmInOrOut"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Yellow
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnIn As System.Windows.Forms.Button
    Friend WithEvents btnOut As System.Windows.Forms.Button
    Friend WithEvents btnMgrIn As System.Windows.Forms.Button
    Friend WithEvents btnMgrOut As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
