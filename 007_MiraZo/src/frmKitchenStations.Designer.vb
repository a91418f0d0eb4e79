<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKitchenStations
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
        Me.tmrTickingTime = New System.Windows.Forms.Timer(Me.components)
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmbStation1 = New System.Windows.Forms.ComboBox()
        Me.cmbStation2 = New System.Windows.Forms.ComboBox()
        Me.cmbStation3 = New System.Windows.Forms.ComboBox()
        Me.cmbStation4 = New System.Windows.Forms.ComboBox()
        Me.cmbStation5 = New System.Windows.Forms.ComboBox()
        Me.cmbStation10 = New System.Windows.Forms.ComboBox()
        Me.cmbStation9 = New System.Windows.Forms.ComboBox()
        Me.cmbStation8 = New System.Windows.Forms.ComboBox()
        Me.cmbStation7 = New System.Windows.Forms.ComboBox()
        Me.cmbStation6 = New System.Windows.Forms.ComboBox()
        Me.lblStation1 = New System.Windows.Forms.Label()
        Me.lblStation2 = New System.Windows.Forms.Label()
        Me.lblStation4 = New System.Windows.Forms.Label()
        Me.lblStation3 = New System.Windows.Forms.Label()
        Me.lblStation8 = New System.Windows.Forms.Label()
        Me.lblStation7 = New System.Windows.Forms.Label()
        Me.lblStation6 = New System.Windows.Forms.Label()
        Me.lblStation5 = New System.Windows.Forms.Label()
        Me.lblStation10 = New System.Windows.Forms.Label()
        Me.lblStation9 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'tmrTickingTime
        '
        Me.tmrTickingTime.Enabled = True
        Me.tmrTickingTime.Interval = 1000
        '
        'Label105
        '
        Me.Label105.BackColor = System.Drawing.Color.Transparent
        Me.Label105.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label105.Location = New System.Drawing.Point(12, 9)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(616, 33)
        Me.Label105.TabIndex = 41
        Me.Label105.Text = "Kitchen/Bar Stations"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = My.Resources.Resources.menu_green
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(528, 393)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(100, 75)
        Me.Button5.TabIndex = 42
        Me.Button5.Tag = "btnColorGreen"
        Me.Button5.Text = "Save"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.menu_red
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(12, 393)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 75)
        Me.Button1.TabIndex = 43
        Me.Button1.Tag = "btnColorRed"
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'cmbStation1
        '
        Me.cmbStation1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStation1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStation1.FormattingEnabled = True
        Me.cmbStation1.Items.AddRange(New Object() {"YES", "NO"})
        Me.cmbStation1.Location = New System.Drawing.Point(384, 54)
        Me.cmbStation1.Name = "cmbStation1"
        Me.cmbStation1.Size = New System.Drawing.Size(109, 32)
        Me.cmbStation1.TabIndex = 44
        '
        'cmbStation2
        '
        Me.cmbStation2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStation2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStation2.FormattingEnabled = True
        Me.cmbStation2.Items.AddRange(New Object() {"YES", "NO"})
        Me.cmbStation2.Location = New System.Drawing.Point(384, 92)
        Me.cmbStation2.Name = "cmbStation2"
        Me.cmbStation2.Size = New System.Drawing.Size(109, 32)
        Me.cmbStation2.TabIndex = 45
        '
        'cmbStation3
        '
        Me.cmbStation3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStation3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStation3.FormattingEnabled = True
        Me.cmbStation3.Items.AddRange(New Object() {"YES", "NO"})
        Me.cmbStation3.Location = New System.Drawing.Point(384, 130)
        Me.cmbStation3.Name = "cmbStation3"
        Me.cmbStation3.Size = New System.Drawing.Size(109, 32)
        Me.cmbStation3.TabIndex = 46
        '
        'cmbStation4
        '
        Me.cmbStation4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStation4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStation4.FormattingEnabled = True
        Me.cmbStation4.Items.AddRange(New Object() {"YES", "NO"})
        Me.cmbStation4.Location = New System.Drawing.Point(384, 168)
        Me.cmbStation4.Name = "cmbStation4"
        Me.cmbStation4.Size = New System.Drawing.Size(109, 32)
        Me.cmbStation4.TabIndex = 47
        '
        'cmbStation5
        '
        Me.cmbStation5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStation5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStation5.FormattingEnabled = True
        Me.cmbStation5.Items.AddRange(New Object() {"YES", "NO"})
        Me.cmbStation5.Location = New System.Drawing.Point(384, 206)
        Me.cmbStation5.Name = "cmbStation5"
        Me.cmbStation5.Size = New System.Drawing.Size(109, 32)
        Me.cmbStation5.TabIndex = 48
        '
        'cmbStation10
        '
        Me.cmbStation10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStation10.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStation10.FormattingEnabled = True
        Me.cmbStation10.Items.AddRange(New Object() {"YES", "NO"})
        Me.cmbStation10.Location = New System.Drawing.Point(384, 396)
        Me.cmbStation10.Name = "cmbStation10"
        Me.cmbStation10.Size = New System.Drawing.Size(109, 32)
        Me.cmbStation10.TabIndex = 53
        '
        'cmbStation9
        '
        Me.cmbStation9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStation9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStation9.FormattingEnabled = True
        Me.cmbStation9.Items.AddRange(New Object() {"YES", "NO"})
        Me.cmbStation9.Location = New System.Drawing.Point(384, 358)
        Me.cmbStation9.Name = "cmbStation9"
        Me.cmbStation9.Size = New System.Drawing.Size(109, 32)
        Me.cmbStation9.TabIndex = 52
        '
        'cmbStation8
        '
        Me.cmbStation8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStation8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStation8.FormattingEnabled = True
        Me.cmbStation8.Items.AddRange(New Object() {"YES", "NO"})
        Me.cmbStation8.Location = New System.Drawing.Point(384, 320)
        Me.cmbStation8.Name = "cmbStation8"
        Me.cmbStation8.Size = New System.Drawing.Size(109, 32)
        Me.cmbStation8.TabIndex = 51
        '
        'cmbStation7
        '
        Me.cmbStation7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStation7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStation7.FormattingEnabled = True
        Me.cmbStation7.Items.AddRange(New Object() {"YES", "NO"})
        Me.cmbStation7.Location = New System.Drawing.Point(384, 282)
        Me.cmbStation7.Name = "cmbStation7"
        Me.cmbStation7.Size = New System.Drawing.Size(109, 32)
        Me.cmbStation7.TabIndex = 50
        '
        'cmbStation6
        '
        Me.cmbStation6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStation6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStation6.FormattingEnabled = True
        Me.cmbStation6.Items.AddRange(New Object() {"YES", "NO"})
        Me.cmbStation6.Location = New System.Drawing.Point(384, 244)
        Me.cmbStation6.Name = "cmbStation6"
        Me.cmbStation6.Size = New System.Drawing.Size(109, 32)
        Me.cmbStation6.TabIndex = 49
        '
        'lblStation1
        '
        Me.lblStation1.BackColor = System.Drawing.Color.Transparent
        Me.lblStation1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStation1.ForeColor = System.Drawing.Color.Black
        Me.lblStation1.Location = New System.Drawing.Point(129, 54)
        Me.lblStation1.Name = "lblStation1"
        Me.lblStation1.Size = New System.Drawing.Size(249, 32)
        Me.lblStation1.TabIndex = 54
        Me.lblStation1.Text = "Kitchen/Bar Stations"
        Me.lblStation1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStation2
        '
        Me.lblStation2.BackColor = System.Drawing.Color.Transparent
        Me.lblStation2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStation2.ForeColor = System.Drawing.Color.Black
        Me.lblStation2.Location = New System.Drawing.Point(129, 92)
        Me.lblStation2.Name = "lblStation2"
        Me.lblStation2.Size = New System.Drawing.Size(249, 32)
        Me.lblStation2.TabIndex = 55
        Me.lblStation2.Text = "Kitchen/Bar Stations"
        Me.lblStation2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStation4
        '
        Me.lblStation4.BackColor = System.Drawing.Color.Transparent
        Me.lblStation4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStation4.ForeColor = System.Drawing.Color.Black
        Me.lblStation4.Location = New System.Drawing.Point(129, 168)
        Me.lblStation4.Name = "lblStation4"
        Me.lblStation4.Size = New System.Drawing.Size(249, 32)
        Me.lblStation4.TabIndex = 57
        Me.lblStation4.Text = "Kitchen/Bar Stations"
        Me.lblStation4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStation3
        '
        Me.lblStation3.BackColor = System.Drawing.Color.Transparent
        Me.lblStation3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStation3.ForeColor = System.Drawing.Color.Black
        Me.lblStation3.Location = New System.Drawing.Point(129, 130)
        Me.lblStation3.Name = "lblStation3"
        Me.lblStation3.Size = New System.Drawing.Size(249, 32)
        Me.lblStation3.TabIndex = 56
        Me.lblStation3.Text = "Kitchen/Bar Stations"
        Me.lblStation3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStation8
        '
        Me.lblStation8.BackColor = System.Drawing.Color.Transparent
        Me.lblStation8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStation8.ForeColor = System.Drawing.Color.Black
        Me.lblStation8.Location = New System.Drawing.Point(129, 320)
        Me.lblStation8.Name = "lblStation8"
        Me.lblStation8.Size = New System.Drawing.Size(249, 32)
        Me.lblStation8.TabIndex = 61
        Me.lblStation8.Text = "Kitchen/Bar Stations"
        Me.lblStation8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStation7
        '
        Me.lblStation7.BackColor = System.Drawing.Color.Transparent
        Me.lblStation7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStation7.ForeColor = System.Drawing.Color.Black
        Me.lblStation7.Location = New System.Drawing.Point(129, 282)
        Me.lblStation7.Name = "lblStation7"
        Me.lblStation7.Size = New System.Drawing.Size(249, 32)
        Me.lblStation7.TabIndex = 60
        Me.lblStation7.Text = "Kitchen/Bar Stations"
        Me.lblStation7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStation6
        '
        Me.lblStation6.BackColor = System.Drawing.Color.Transparent
        Me.lblStation6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStation6.ForeColor = System.Drawing.Color.Black
        Me.lblStation6.Location = New System.Drawing.Point(129, 244)
        Me.lblStation6.Name = "lblStation6"
        Me.lblStation6.Size = New System.Drawing.Size(249, 32)
        Me.lblStation6.TabIndex = 59
        Me.lblStation6.Text = "Kitchen/Bar Stations"
        Me.lblStation6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStation5
        '
        Me.lblStation5.BackColor = System.Drawing.Color.Transparent
        Me.lblStation5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStation5.ForeColor = System.Drawing.Color.Black
        Me.lblStation5.Location = New System.Drawing.Point(129, 206)
        Me.lblStation5.Name = "lblStation5"
        Me.lblStation5.Size = New System.Drawing.Size(249, 32)
        Me.lblStation5.TabIndex = 58
        Me.lblStation5.Text = "Kitchen/Bar Stations"
        Me.lblStation5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStation10
        '
        Me.lblStation10.BackColor = System.Drawing.Color.Transparent
        Me.lblStation10.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStation10.ForeColor = System.Drawing.Color.Black
        Me.lblStation10.Location = New System.Drawing.Point(129, 396)
        Me.lblStation10.Name = "lblStation10"
        Me.lblStation10.Size = New System.Drawing.Size(249, 32)
        Me.lblStation10.TabIndex = 65
        Me.lblStation10.Text = "Kitchen/Bar Stations"
        Me.lblStation10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStation9
        '
        Me.lblStation9.BackColor = System.Drawing.Color.Transparent
        Me.lblStation9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStation9.ForeColor = System.Drawing.Color.Black
        Me.lblStation9.Location = New System.Drawing.Point(129, 358)
        Me.lblStation9.Name = "lblStation9"
        Me.lblStation9.Size = New System.Drawing.Size(249, 32)
        Me.lblStation9.TabIndex = 64
        Me.lblStation9.Text = "Kitchen/Bar Stations"
        Me.lblStation9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmKitchenStations
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Yellow
        Me.BackgroundImage = My.Resources.Resources.background_640x480
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.lblStation10)
        Me.Controls.Add(Me.lblStation9)
        Me.Controls.Add(Me.lblStation8)
        Me.Controls.Add(Me.lblStation7)
        Me.Controls.Add(Me.lblStation6)
        Me.Controls.Add(Me.lblStation5)
        Me.Controls.Add(Me.lblStation4)
        Me.Controls.Add(Me.lblStation3)
        Me.Controls.Add(Me.lblStation2)
        Me.Controls.Add(Me.lblStation1)
        Me.Controls.Add(Me.cmbStation10)
        Me.Controls.Add(Me.cmbStation9)
        Me.Controls.Add(Me.cmbStation8)
        Me.Controls.Add(Me.cmbStation7)
        Me.Controls.Add(Me.cmbStation6)
        Me.Controls.Add(Me.cmbStation5)
        Me.Controls.Add(Me.cmbStation4)
        Me.Controls.Add(Me.cmbStation3)
        Me.Controls.Add(Me.cmbStation2)
        Me.Controls.Add(Me.cmbStation1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Label105)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmKitchenStations"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmKitchen"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Yellow
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tmrTickingTime As System.Windows.Forms.Timer
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmbStation1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbStation2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbStation3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbStation4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbStation5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbStation10 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbStation9 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbStation8 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbStation7 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbStation6 As System.Windows.Forms.ComboBox
    Friend WithEvents lblStation1 As System.Windows.Forms.Label
    Friend WithEvents lblStation2 As System.Windows.Forms.Label
    Friend WithEvents lblStation4 As System.Windows.Forms.Label
    Friend WithEvents lblStation3 As System.Windows.Forms.Label
    Friend WithEvents lblStation8 As System.Windows.Forms.Label
    Friend WithEvents lblStation7 As System.Windows.Forms.Label
    Friend WithEvents lblStation6 As System.Windows.Forms.Label
    Friend WithEvents lblStation5 As System.Windows.Forms.Label
    Friend WithEvents lblStation10 As System.Windows.Forms.Label
    Friend WithEvents lblStation9 As System.Windows.Forms.Label
End Class
