<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFingerPrint_EmpInfo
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFingerPrint_EmpInfo))
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtInfoZipcode = New System.Windows.Forms.TextBox()
        Me.txtInfoPhone = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtInfoLName = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtInfoFName = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.cmbInfoState = New System.Windows.Forms.ComboBox()
        Me.txtInfoCity = New System.Windows.Forms.TextBox()
        Me.txtInfoAdd2 = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtInfoAdd1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvFingers = New System.Windows.Forms.DataGridView()
        Me.Button204 = New System.Windows.Forms.Button()
        Me.Button215 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        CType(Me.dgvFingers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label94
        '
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label94.Location = New System.Drawing.Point(12, 9)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(776, 40)
        Me.Label94.TabIndex = 36
        Me.Label94.Text = "Employee Information"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.menu_orange
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(12, 513)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 75)
        Me.Button1.TabIndex = 38
        Me.Button1.Tag = "btnColorOrange"
        Me.Button1.Text = "Add New Print"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'txtInfoZipcode
        '
        Me.txtInfoZipcode.BackColor = System.Drawing.Color.White
        Me.txtInfoZipcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfoZipcode.ForeColor = System.Drawing.Color.Black
        Me.txtInfoZipcode.Location = New System.Drawing.Point(116, 228)
        Me.txtInfoZipcode.Name = "txtInfoZipcode"
        Me.txtInfoZipcode.Size = New System.Drawing.Size(127, 29)
        Me.txtInfoZipcode.TabIndex = 66
        '
        'txtInfoPhone
        '
        Me.txtInfoPhone.BackColor = System.Drawing.Color.White
        Me.txtInfoPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfoPhone.ForeColor = System.Drawing.Color.Black
        Me.txtInfoPhone.Location = New System.Drawing.Point(279, 228)
        Me.txtInfoPhone.Name = "txtInfoPhone"
        Me.txtInfoPhone.Size = New System.Drawing.Size(143, 29)
        Me.txtInfoPhone.TabIndex = 65
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.White
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(408, 54)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(86, 16)
        Me.Label46.TabIndex = 64
        Me.Label46.Text = "Last Name:"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtInfoLName
        '
        Me.txtInfoLName.BackColor = System.Drawing.Color.White
        Me.txtInfoLName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfoLName.ForeColor = System.Drawing.Color.Black
        Me.txtInfoLName.Location = New System.Drawing.Point(410, 73)
        Me.txtInfoLName.Name = "txtInfoLName"
        Me.txtInfoLName.Size = New System.Drawing.Size(274, 29)
        Me.txtInfoLName.TabIndex = 52
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.White
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Black
        Me.Label59.Location = New System.Drawing.Point(117, 54)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(87, 16)
        Me.Label59.TabIndex = 63
        Me.Label59.Text = "First Name:"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtInfoFName
        '
        Me.txtInfoFName.BackColor = System.Drawing.Color.White
        Me.txtInfoFName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfoFName.ForeColor = System.Drawing.Color.Black
        Me.txtInfoFName.Location = New System.Drawing.Point(117, 73)
        Me.txtInfoFName.Name = "txtInfoFName"
        Me.txtInfoFName.Size = New System.Drawing.Size(274, 29)
        Me.txtInfoFName.TabIndex = 51
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.White
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label62.ForeColor = System.Drawing.Color.Black
        Me.Label62.Location = New System.Drawing.Point(279, 210)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(114, 16)
        Me.Label62.TabIndex = 62
        Me.Label62.Text = "Phone Number:"
        '
        'cmbInfoState
        '
        Me.cmbInfoState.BackColor = System.Drawing.Color.White
        Me.cmbInfoState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInfoState.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbInfoState.ForeColor = System.Drawing.Color.Black
        Me.cmbInfoState.FormattingEnabled = True
        Me.cmbInfoState.Items.AddRange(New Object() {"AL - Alabama", "AK - Alaska", "AR - Arkansas ", "AZ - Arizona", "CA - California", "CO - Colorado", "CT - Connecticut", "DE - Delaware", "DC - District of Columbia", "FL - Florida", "GA - Georgia", "HI - Hawaii", "IA - Iowa", "ID - Idaho", "IL - Illinois", "IN - Indiana", "KS - Kansas", "KY - Kentucky", "LA - Louisiana", "MA - Massachusetts", "MD - Maryland", "ME - Maine", "MI - Michigan", "MN - Minnesota", "MO - Missouri", "MS - Mississippi", "MT - Montana", "NC - North Carolina", "ND - North Dakota", "NE - Nebraska", "NH - New Hampshire", "NJ - New Jersey", "NM - New Mexico", "NV - Nevada", "NY - New York", "OH - Ohio", "OK - Oklahoma", "OR - Oregon", "PA - Pennsylvania", "RI - Rhode Island", "SC - South Carolina", "SD - South Dakota", "TN - Tennessee", "TX - Texas", "UT - Utah", "VT - Vermont", "VA - Virginia", "WA - Washington", "WV - West Virginia", "WI - Wisconsin", "WY - Wyoming"})
        Me.cmbInfoState.Location = New System.Drawing.Point(557, 177)
        Me.cmbInfoState.Name = "cmbInfoState"
        Me.cmbInfoState.Size = New System.Drawing.Size(127, 32)
        Me.cmbInfoState.TabIndex = 56
        '
        'txtInfoCity
        '
        Me.txtInfoCity.BackColor = System.Drawing.Color.White
        Me.txtInfoCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfoCity.ForeColor = System.Drawing.Color.Black
        Me.txtInfoCity.Location = New System.Drawing.Point(117, 177)
        Me.txtInfoCity.Name = "txtInfoCity"
        Me.txtInfoCity.Size = New System.Drawing.Size(426, 29)
        Me.txtInfoCity.TabIndex = 55
        '
        'txtInfoAdd2
        '
        Me.txtInfoAdd2.BackColor = System.Drawing.Color.White
        Me.txtInfoAdd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfoAdd2.ForeColor = System.Drawing.Color.Black
        Me.txtInfoAdd2.Location = New System.Drawing.Point(557, 125)
        Me.txtInfoAdd2.Name = "txtInfoAdd2"
        Me.txtInfoAdd2.Size = New System.Drawing.Size(127, 29)
        Me.txtInfoAdd2.TabIndex = 54
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.White
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label63.ForeColor = System.Drawing.Color.Black
        Me.Label63.Location = New System.Drawing.Point(554, 106)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(54, 16)
        Me.Label63.TabIndex = 61
        Me.Label63.Text = "APT #:"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.White
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label64.ForeColor = System.Drawing.Color.Black
        Me.Label64.Location = New System.Drawing.Point(117, 210)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(69, 16)
        Me.Label64.TabIndex = 60
        Me.Label64.Text = "Zipcode:"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.White
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label65.ForeColor = System.Drawing.Color.Black
        Me.Label65.Location = New System.Drawing.Point(554, 158)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(48, 16)
        Me.Label65.TabIndex = 59
        Me.Label65.Text = "State:"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.White
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label66.ForeColor = System.Drawing.Color.Black
        Me.Label66.Location = New System.Drawing.Point(117, 158)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(38, 16)
        Me.Label66.TabIndex = 58
        Me.Label66.Text = "City:"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.White
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.Black
        Me.Label67.Location = New System.Drawing.Point(117, 106)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(115, 16)
        Me.Label67.TabIndex = 57
        Me.Label67.Text = "Street Address:"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtInfoAdd1
        '
        Me.txtInfoAdd1.BackColor = System.Drawing.Color.White
        Me.txtInfoAdd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfoAdd1.ForeColor = System.Drawing.Color.Black
        Me.txtInfoAdd1.Location = New System.Drawing.Point(117, 125)
        Me.txtInfoAdd1.Name = "txtInfoAdd1"
        Me.txtInfoAdd1.Size = New System.Drawing.Size(426, 29)
        Me.txtInfoAdd1.TabIndex = 53
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(12, 260)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(776, 40)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "Finger Prints"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvFingers
        '
        Me.dgvFingers.AllowDrop = True
        Me.dgvFingers.AllowUserToAddRows = False
        Me.dgvFingers.AllowUserToDeleteRows = False
        Me.dgvFingers.AllowUserToResizeColumns = False
        Me.dgvFingers.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvFingers.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvFingers.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvFingers.BackgroundColor = System.Drawing.Color.White
        Me.dgvFingers.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFingers.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvFingers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvFingers.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvFingers.EnableHeadersVisualStyles = False
        Me.dgvFingers.GridColor = System.Drawing.Color.Black
        Me.dgvFingers.Location = New System.Drawing.Point(14, 303)
        Me.dgvFingers.MultiSelect = False
        Me.dgvFingers.Name = "dgvFingers"
        Me.dgvFingers.ReadOnly = True
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFingers.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvFingers.RowHeadersVisible = False
        Me.dgvFingers.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvFingers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFingers.ShowCellErrors = False
        Me.dgvFingers.Size = New System.Drawing.Size(717, 204)
        Me.dgvFingers.TabIndex = 68
        '
        'Button204
        '
        Me.Button204.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button204.BackgroundImage = CType(resources.GetObject("Button204.BackgroundImage"), System.Drawing.Image)
        Me.Button204.FlatAppearance.BorderSize = 0
        Me.Button204.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button204.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button204.ForeColor = System.Drawing.Color.White
        Me.Button204.Location = New System.Drawing.Point(737, 456)
        Me.Button204.Name = "Button204"
        Me.Button204.Size = New System.Drawing.Size(51, 51)
        Me.Button204.TabIndex = 69
        Me.Button204.Tag = "btnDown"
        Me.Button204.UseVisualStyleBackColor = False
        '
        'Button215
        '
        Me.Button215.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button215.BackgroundImage = CType(resources.GetObject("Button215.BackgroundImage"), System.Drawing.Image)
        Me.Button215.FlatAppearance.BorderSize = 0
        Me.Button215.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button215.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button215.ForeColor = System.Drawing.Color.White
        Me.Button215.Location = New System.Drawing.Point(737, 303)
        Me.Button215.Name = "Button215"
        Me.Button215.Size = New System.Drawing.Size(51, 51)
        Me.Button215.TabIndex = 70
        Me.Button215.Tag = "btnUp"
        Me.Button215.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.BackgroundImage = My.Resources.Resources.menu_red
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(116, 513)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(100, 75)
        Me.Button4.TabIndex = 71
        Me.Button4.Tag = "btnColorRed"
        Me.Button4.Text = "Delete Checked Prints"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.menu_green
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(688, 513)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 75)
        Me.Button2.TabIndex = 72
        Me.Button2.Tag = "btnColorGreen"
        Me.Button2.Text = "Finish"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'frmFingerPrint_EmpInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Yellow
        Me.BackgroundImage = My.Resources.Resources.background_800x600
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button204)
        Me.Controls.Add(Me.Button215)
        Me.Controls.Add(Me.dgvFingers)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtInfoZipcode)
        Me.Controls.Add(Me.txtInfoPhone)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.txtInfoLName)
        Me.Controls.Add(Me.Label59)
        Me.Controls.Add(Me.txtInfoFName)
        Me.Controls.Add(Me.Label62)
        Me.Controls.Add(Me.cmbInfoState)
        Me.Controls.Add(Me.txtInfoCity)
        Me.Controls.Add(Me.txtInfoAdd2)
        Me.Controls.Add(Me.Label63)
        Me.Controls.Add(Me.Label64)
        Me.Controls.Add(Me.Label65)
        Me.Controls.Add(Me.Label66)
        Me.Controls.Add(Me.Label67)
        Me.Controls.Add(Me.txtInfoAdd1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label94)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmFingerPrint_EmpInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmFingerPrint_Enroll"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Yellow
        CType(Me.dgvFingers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtInfoZipcode As System.Windows.Forms.TextBox
    Friend WithEvents txtInfoPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtInfoLName As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents txtInfoFName As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents cmbInfoState As System.Windows.Forms.ComboBox
    Friend WithEvents txtInfoCity As System.Windows.Forms.TextBox
    Friend WithEvents txtInfoAdd2 As System.Windows.Forms.TextBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents txtInfoAdd1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvFingers As System.Windows.Forms.DataGridView
    Friend WithEvents Button204 As System.Windows.Forms.Button
    Friend WithEvents Button215 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
