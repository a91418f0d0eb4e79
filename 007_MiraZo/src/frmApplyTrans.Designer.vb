<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmApplyTrans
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnMine = New System.Windows.Forms.Button()
        Me.btnSelectCustomEmployee = New System.Windows.Forms.Button()
        Me.btnServer = New System.Windows.Forms.Button()
        Me.pnlCustom = New System.Windows.Forms.Panel()
        Me.cmbUsers = New System.Windows.Forms.ComboBox()
        Me.btnSelectEmployee = New System.Windows.Forms.Button()
        Me.pnlCustom.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(800, 75)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Funds Disbursement"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(0, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(800, 300)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Please select who shall receive the funds from this transaction."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMine
        '
        Me.btnMine.BackColor = System.Drawing.Color.Transparent
        Me.btnMine.BackgroundImage = My.Resources.Resources.menu_green
        Me.btnMine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMine.FlatAppearance.BorderSize = 0
        Me.btnMine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMine.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMine.Location = New System.Drawing.Point(3, 507)
        Me.btnMine.Name = "btnMine"
        Me.btnMine.Size = New System.Drawing.Size(115, 90)
        Me.btnMine.TabIndex = 32
        Me.btnMine.Tag = "btnColorGreen"
        Me.btnMine.Text = "My Funds"
        Me.btnMine.UseVisualStyleBackColor = False
        '
        'btnSelectCustomEmployee
        '
        Me.btnSelectCustomEmployee.BackColor = System.Drawing.Color.Transparent
        Me.btnSelectCustomEmployee.BackgroundImage = My.Resources.Resources.menu_red
        Me.btnSelectCustomEmployee.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSelectCustomEmployee.FlatAppearance.BorderSize = 0
        Me.btnSelectCustomEmployee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelectCustomEmployee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectCustomEmployee.Location = New System.Drawing.Point(682, 507)
        Me.btnSelectCustomEmployee.Name = "btnSelectCustomEmployee"
        Me.btnSelectCustomEmployee.Size = New System.Drawing.Size(115, 90)
        Me.btnSelectCustomEmployee.TabIndex = 31
        Me.btnSelectCustomEmployee.Tag = "btnColorRed"
        Me.btnSelectCustomEmployee.Text = "Select Custom Employee"
        Me.btnSelectCustomEmployee.UseVisualStyleBackColor = False
        '
        'btnServer
        '
        Me.btnServer.BackColor = System.Drawing.Color.Transparent
        Me.btnServer.BackgroundImage = My.Resources.Resources.menu_orange
        Me.btnServer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnServer.FlatAppearance.BorderSize = 0
        Me.btnServer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnServer.Location = New System.Drawing.Point(342, 507)
        Me.btnServer.Name = "btnServer"
        Me.btnServer.Size = New System.Drawing.Size(115, 90)
        Me.btnServer.TabIndex = 30
        Me.btnServer.Tag = "btnColorOrange"
        Me.btnServer.Text = "Funds"
        Me.btnServer.UseVisualStyleBackColor = False
        '
        'pnlCustom
        '
        Me.pnlCustom.BackColor = System.Drawing.Color.White
        Me.pnlCustom.Controls.Add(Me.cmbUsers)
        Me.pnlCustom.Controls.Add(Me.btnSelectEmployee)
        Me.pnlCustom.Location = New System.Drawing.Point(3, 297)
        Me.pnlCustom.Name = "pnlCustom"
        Me.pnlCustom.Size = New System.Drawing.Size(794, 300)
        Me.pnlCustom.TabIndex = 33
        Me.pnlCustom.Visible = False
        '
        'cmbUsers
        '
        Me.cmbUsers.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUsers.FormattingEnabled = True
        Me.cmbUsers.Location = New System.Drawing.Point(207, 102)
        Me.cmbUsers.Name = "cmbUsers"
        Me.cmbUsers.Size = New System.Drawing.Size(374, 32)
        Me.cmbUsers.TabIndex = 34
        '
        'btnSelectEmployee
        '
        Me.btnSelectEmployee.BackColor = System.Drawing.Color.Transparent
        Me.btnSelectEmployee.BackgroundImage = My.Resources.Resources.menu_green
        Me.btnSelectEmployee.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSelectEmployee.FlatAppearance.BorderSize = 0
        Me.btnSelectEmployee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelectEmployee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectEmployee.Location = New System.Drawing.Point(679, 210)
        Me.btnSelectEmployee.Name = "btnSelectEmployee"
        Me.btnSelectEmployee.Size = New System.Drawing.Size(115, 90)
        Me.btnSelectEmployee.TabIndex = 33
        Me.btnSelectEmployee.Tag = "btnColorGreen"
        Me.btnSelectEmployee.Text = "Select Employee"
        Me.btnSelectEmployee.UseVisualStyleBackColor = False
        '
        'frmApplyTrans
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Yellow
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.pnlCustom)
        Me.Controls.Add(Me.btnMine)
        Me.Controls.Add(Me.btnSelectCustomEmployee)
        Me.Controls.Add(Me.btnServer)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmApplyTrans"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmApplyTrans"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Yellow
        Me.pnlCustom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnMine As System.Windows.Forms.Button
    Friend WithEvents btnSelectCustomEmployee As System.Windows.Forms.Button
    Friend WithEvents btnServer As System.Windows.Forms.Button
    Friend WithEvents pnlCustom As System.Windows.Forms.Panel
    Friend WithEvents cmbUsers As System.Windows.Forms.ComboBox
    Friend WithEvents btnSelectEmployee As System.Windows.Forms.Button
End Class
