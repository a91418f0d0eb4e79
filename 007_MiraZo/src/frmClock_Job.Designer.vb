<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClock_Job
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
        Me.components = New System.ComponentModel.Container()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnJob1 = New System.Windows.Forms.Button()
        Me.btnJob2 = New System.Windows.Forms.Button()
        Me.btnJob3 = New System.Windows.Forms.Button()
        Me.btnJob4 = New System.Windows.Forms.Button()
        Me.btnJob5 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(3, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(794, 75)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "Select A Job"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnJob1
        '
        Me.btnJob1.BackColor = System.Drawing.Color.Transparent
        Me.btnJob1.BackgroundImage = My.Resources.Resources.menu_green
        Me.btnJob1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnJob1.FlatAppearance.BorderSize = 0
        Me.btnJob1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnJob1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnJob1.Location = New System.Drawing.Point(215, 130)
        Me.btnJob1.Name = "btnJob1"
        Me.btnJob1.Size = New System.Drawing.Size(370, 46)
        Me.btnJob1.TabIndex = 18
        Me.btnJob1.Tag = "btnColorGreen"
        Me.btnJob1.Text = "Submit"
        Me.btnJob1.UseVisualStyleBackColor = False
        Me.btnJob1.Visible = False
        '
        'btnJob2
        '
        Me.btnJob2.BackColor = System.Drawing.Color.Transparent
        Me.btnJob2.BackgroundImage = My.Resources.Resources.menu_green
        Me.btnJob2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnJob2.FlatAppearance.BorderSize = 0
        Me.btnJob2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnJob2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnJob2.Location = New System.Drawing.Point(215, 203)
        Me.btnJob2.Name = "btnJob2"
        Me.btnJob2.Size = New System.Drawing.Size(370, 46)
        Me.btnJob2.TabIndex = 19
        Me.btnJob2.Tag = "btnColorGreen"
        Me.btnJob2.Text = "Submit"
        Me.btnJob2.UseVisualStyleBackColor = False
        Me.btnJob2.Visible = False
        '
        'btnJob3
        '
        Me.btnJob3.BackColor = System.Drawing.Color.Transparent
        Me.btnJob3.BackgroundImage = My.Resources.Resources.menu_green
        Me.btnJob3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnJob3.FlatAppearance.BorderSize = 0
        Me.btnJob3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnJob3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnJob3.Location = New System.Drawing.Point(215, 278)
        Me.btnJob3.Name = "btnJob3"
        Me.btnJob3.Size = New System.Drawing.Size(370, 46)
        Me.btnJob3.TabIndex = 20
        Me.btnJob3.Tag = "btnColorGreen"
        Me.btnJob3.Text = "Submit"
        Me.btnJob3.UseVisualStyleBackColor = False
        Me.btnJob3.Visible = False
        '
        'btnJob4
        '
        Me.btnJob4.BackColor = System.Drawing.Color.Transparent
        Me.btnJob4.BackgroundImage = My.Resources.Resources.menu_green
        Me.btnJob4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnJob4.FlatAppearance.BorderSize = 0
        Me.btnJob4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnJob4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnJob4.Location = New System.Drawing.Point(215, 350)
        Me.btnJob4.Name = "btnJob4"
        Me.btnJob4.Size = New System.Drawing.Size(370, 46)
        Me.btnJob4.TabIndex = 21
        Me.btnJob4.Tag = "btnColorGreen"
        Me.btnJob4.Text = "Submit"
        Me.btnJob4.UseVisualStyleBackColor = False
        Me.btnJob4.Visible = False
        '
        'btnJob5
        '
        Me.btnJob5.BackColor = System.Drawing.Color.Transparent
        Me.btnJob5.BackgroundImage = My.Resources.Resources.menu_green
        Me.btnJob5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnJob5.FlatAppearance.BorderSize = 0
        Me.btnJob5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnJob5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnJob5.Location = New System.Drawing.Point(215, 427)
        Me.btnJob5.Name = "btnJob5"
        Me.btnJob5.Size = New System.Drawing.Size(370, 46)
        Me.btnJob5.TabIndex = 22
        Me.btnJob5.Tag = "btnColorGreen"
        Me.btnJob5.Text = "Submit"
        Me.btnJob5.UseVisualStyleBackColor = False
        Me.btnJob5.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 250
        '
        'btnExit
        '
        Me.btnExit.BackgroundImage = My.Resources.Resources.red_small1
        Me.btnExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExit.FlatAppearance.BorderSize = 0
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnExit.Location = New System.Drawing.Point(3, 3)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(70, 70)
        Me.btnExit.TabIndex = 42
        Me.btnExit.Tag = "NUMPADCLEAR"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'frmClock_Job
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Yellow
        Me.BackgroundImage = My.Resources.Resources.background_420x390
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnJob5)
        Me.Controls.Add(Me.btnJob4)
        Me.Controls.Add(Me.btnJob3)
        Me.Controls.Add(Me.btnJob2)
        Me.Controls.Add(Me.btnJob1)
        Me.Controls.Add(Me.Label13)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmClock_Job"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmClock_Job"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Yellow
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnJob1 As System.Windows.Forms.Button
    Friend WithEvents btnJob2 As System.Windows.Forms.Button
    Friend WithEvents btnJob3 As System.Windows.Forms.Button
    Friend WithEvents btnJob4 As System.Windows.Forms.Button
    Friend WithEvents btnJob5 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class
