Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Dim dgvDriveThruPending_DefaultCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        dgvDriveThruPending_DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dgvDriveThruPending_DefaultCellStyle.BackColor = System.Drawing.Color.White
        dgvDriveThruPending_DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dgvDriveThruPending_DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        dgvDriveThruPending_DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Cyan
        dgvDriveThruPending_DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        dgvDriveThruPending_DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDriveThruPending.DefaultCellStyle = dgvDriveThruPending_DefaultCellStyle
        Me.dgvDriveThruPending.EnableHeadersVisualStyles = False
        Me.dgvDriveThruPending.GridColor = System.Drawing.Color.Black
        Me.dgvDriveThruPending.Location = New System.Drawing.Point(338, 45)
        Me.dgvDriveThruPending.MultiSelect = False
        Me.dgvDriveThruPending.Name = "dgvDriveThruPending"
        Me.dgvDriveThruPending.ReadOnly = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDriveThruPending.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDriveThruPending.RowHeadersVisible = False
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvDriveThruPending.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDriveThruPending.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvDriveThruPending.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDriveThruPending.ShowCellErrors = False
        Me.dgvDriveThruPending.Size = New System.Drawing.Size(634, 531)
        Me.dgvDriveThruPending.TabIndex = 7
        '
        'tmrNoUser
        '
        Me.tmrNoUser.Interval = 3000
        '
        'PCCharge
        '
        Me.PCCharge.Enabled = True
        Me.PCCharge.Location = New System.Drawing.Point(330, 66)
        Me.PCCharge.Name = "PCCharge"
        Me.PCCharge.OcxState = CType(resources.GetObject("PCCharge.OcxState"), System.Windows.Forms.AxHost.State)
        Me.PCCharge.Size = New System.Drawing.Size(23, 23)
        Me.PCCharge.TabIndex = 59
        '
        'tmrFinishFlash
        '
        Me.tmrFinishFlash.Interval = 500
        '
        'tmrDoneFlash
        '
        Me.tmrDoneFlash.Interval = 500
        '
        'btnPendDineIn
        '
        Me.btnPendDineIn.BackColor = System.Drawing.Color.DarkGreen
        Me.btnPendDineIn.BackgroundImage = CType(resources.GetObject("btnPendDineIn.BackgroundImage"), System.Drawing.Image)
        Me.btnPendDineIn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPendDineIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPendDineIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPendDineIn.ForeColor = System.Drawing.Color.White
        Me.btnPendDineIn.Location = New System.Drawing.Point(1, 1)
        Me.btnPendDineIn.Margin = New System.Windows.Forms.Padding(1)
        Me.btnPendDineIn.Name = "btnPendDineIn"
        Me.btnPendDineIn.Size = New System.Drawing.Size(115, 90)
        Me.btnPendDineIn.TabIndex = 5
        Me.btnPendDineIn.Tag = "btnColorGreen"
        Me.btnPendDineIn.UseVisualStyleBackColor = False
        Me.btnPendDineIn.Visible = False
        '
        'btnPendTakeout
        '
        Me.btnPendTakeout.BackColor = System.Drawing.Color.DarkGreen
        Me.btnPendTakeout.BackgroundImage = CType(resources.GetObject("btnPendTakeout.BackgroundImage"), System.Drawing.Image)
        Me.btnPendTakeout.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPendTakeout.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPendTakeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPendTakeout.ForeColor = System.Drawing.Color.White
        Me.btnPendTakeout.Location = New System.Drawing.Point(118, 1)
        Me.btnPendTakeout.Margin = New System.Windows.Forms.Padding(1)
        Me.btnPendTakeout.Name = "btnPendTakeout"
        Me.btnPendTakeout.Size = New System.Drawing.Size(115, 90)
        Me.btnPendTakeout.TabIndex = 2
        Me.btnPendTakeout.Tag = "btnColorGreen"
        Me.btnPendTakeout.UseVisualStyleBackColor = False
        Me.btnPendTakeout.Visible = False
        '
        'btnPendDelivery
        '
        Me.btnPendDelivery.BackColor = System.Drawing.Color.DarkGreen
        Me.btnPendDelivery.BackgroundImage = CType(resources.GetObject("btnPendDelivery.BackgroundImage"), System.Drawing.Image)
        Me.btnPendDelivery.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPendDelivery.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPendDelivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPendDelivery.ForeColor = System.Drawing.Color.White
        Me.btnPendDelivery.Location = New System.Drawing.Point(235, 1)
        Me.btnPendDelivery.Margin = New System.Windows.Forms.Padding(1)
        Me.btnPendDelivery.Name = "btnPendDelivery"
        Me.btnPendDelivery.Size = New System.Drawing.Size(115, 90)
        Me.btnPendDelivery.TabIndex = 3
        Me.btnPendDelivery.Tag = "btnColorGreen"
        Me.btnPendDelivery.UseVisualStyleBackColor = False
        Me.btnPendDelivery.Visible = False
        '
        'btnPendDriveThru
        '
        Me.btnPendDriveThru.BackColor = System.Drawing.Color.DarkGreen
        Me.btnPendDriveThru.BackgroundImage = My.Resources.drive_thru
        Me.btnPendDriveThru.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPendDriveThru.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPendDriveThru.Margin = New System.Windows.Forms.Padding(1)
        Me.btnPendDriveThru.Name = "btnPendDriveThru"
        Me.btnPendDriveThru.Size = New System.Drawing.Size(115, 90)
        Me.btnPendDriveThru.Tag = "btnColorGreen"
        Me.btnPendDriveThru.UseVisualStyleBackColor = False
        '
        'btnPendBarTab
        '
        Me.btnPendBarTab.BackColor = System.Drawing.Color.DarkGreen
        Me.btnPendBarTab.BackgroundImage = CType(resources.GetObject("btnPendBarTab.BackgroundImage"), System.Drawing.Image)
        Me.btnPendBarTab.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPendBarTab.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPendBarTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPendBarTab.ForeColor = System.Drawing.Color.White
        Me.btnPendBarTab.Location = New System.Drawing.Point(352, 1)
        Me.btnPendBarTab.Margin = New System.Windows.Forms.Padding(1)
        Me.btnPendBarTab.Name = "btnPendBarTab"
        Me.btnPendBarTab.Size = New System.Drawing.Size(115, 90)
        Me.btnPendBarTab.TabIndex = 4
        Me.btnPendBarTab.Tag = "btnColorGreen"
        Me.btnPendBarTab.UseVisualStyleBackColor = False
        Me.btnPendBarTab.Visible = False
        '
        'btnAccounts
        '
        Me.btnAccounts.BackColor = System.Drawing.Color.White
        Me.btnAccounts.BackgroundImage = CType(resources.GetObject("btnAccounts.BackgroundImage"), System.Drawing.Image)
        Me.btnAccounts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAccounts.FlatAppearance.BorderSize = 0
        Me.btnAccounts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAccounts.Location = New System.Drawing.Point(469, 1)
        Me.btnAccounts.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAccounts.Name = "btnAccounts"
        Me.btnAccounts.Size = New System.Drawing.Size(115, 90)
        Me.btnAccounts.TabIndex = 18
        Me.btnAccounts.Tag = "btnColorGray"
        Me.btnAccounts.UseVisualStyleBackColor = False
        '
        'Button159
        '
        Me.Button159.BackColor = System.Drawing.Color.Black
        Me.Button159.BackgroundImage = CType(resources.GetObject("Button159.BackgroundImage"), System.Drawing.Image)
        Me.Button159.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button159.FlatAppearance.BorderSize = 0
        Me.Button159.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button159.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button159.ForeColor = System.Drawing.Color.Black
        Me.Button159.Location = New System.Drawing.Point(1, 34)
        Me.Button159.Margin = New System.Windows.Forms.Padding(1)
        Me.Button159.Name = "Button159"
        Me.Button159.Size = New System.Drawing.Size(70, 70)
        Me.Button159.TabIndex = 0
        Me.Button159.Tag = "NUMPAD"
        Me.Button159.Text = "1"
        Me.Button159.UseVisualStyleBackColor = False
        '
        'Button160
        '
        Me.Button160.BackColor = System.Drawing.Color.Black
        Me.Button160.BackgroundImage = CType(resources.GetObject("Button160.BackgroundImage"), System.Drawing.Image)
        Me.Button160.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button160.FlatAppearance.BorderSize = 0
        Me.Button160.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button160.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button160.ForeColor = System.Drawing.Color.Black
        Me.Button160.Location = New System.Drawing.Point(73, 34)
        Me.Button160.Margin = New System.Windows.Forms.Padding(1)
        Me.Button160.Name = "Button160"
        Me.Button160.Size = New System.Drawing.Size(70, 70)
        Me.Button160.TabIndex = 1
        Me.Button160.Tag = "NUMPAD"
        Me.Button160.Text = "2"
        Me.Button160.UseVisualStyleBackColor = False
        '
        'Button161
        '
        Me.Button161.BackColor = System.Drawing.Color.Black
        Me.Button161.BackgroundImage = CType(resources.GetObject("Button161.BackgroundImage"), System.Drawing.Image)
        Me.Button161.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button161.FlatAppearance.BorderSize = 0
        Me.Button161.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button161.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button161.ForeColor = System.Drawing.Color.Black
        Me.Button161.Location = New System.Drawing.Point(145, 34)
        Me.Button161.Margin = New System.Windows.Forms.Padding(1)
        Me.Button161.Name = "Button161"
        Me.Button161.Size = New System.Drawing.Size(70, 70)
        Me.Button161.TabIndex = 2
        Me.Button161.Tag = "NUMPAD"
        Me.Button161.Text = "3"
        Me.Button161.UseVisualStyleBackColor = False
        '
        'Button162
        '
        Me.Button162.BackColor = System.Drawing.Color.Black
        Me.Button162.BackgroundImage = CType(resources.GetObject("Button162.BackgroundImage"), System.Drawing.Image)
        Me.Button162.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button162.FlatAppearance.BorderSize = 0
        Me.Button162.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button162.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button162.ForeColor = System.Drawing.Color.Black
        Me.Button162.Location = New System.Drawing.Point(1, 106)
        Me.Button162.Margin = New System.Windows.Forms.Padding(1)
        Me.Button162.Name = "Button162"
        Me.Button162.Size = New System.Drawing.Size(70, 70)
        Me.Button162.TabIndex = 3
        Me.Button162.Tag = "NUMPAD"
        Me.Button162.Text = "4"
        Me.Button162.UseVisualStyleBackColor = False
        '
        'Button163
        '
        Me.Button163.BackColor = System.Drawing.Color.Black
        Me.Button163.BackgroundImage = CType(resources.GetObject("Button163.BackgroundImage"), System.Drawing.Image)
        Me.Button163.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button163.FlatAppearance.BorderSize = 0
        Me.Button163.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button163.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button163.ForeColor = System.Drawing.Color.Black
        Me.Button163.Location = New System.Drawing.Point(73, 106)
        Me.Button163.Margin = New System.Windows.Forms.Padding(1)
        Me.Button163.Name = "Button163"
        Me.Button163.Size = New System.Drawing.Size(70, 70)
        Me.Button163.TabIndex = 4
        Me.Button163.Tag = "NUMPAD"
        Me.Button163.Text = "5"
        Me.Button163.UseVisualStyleBackColor = False
        '
        'Button164
        '
        Me.Button164.BackColor = System.Drawing.Color.Black
        Me.Button164.BackgroundImage = CType(resources.GetObject("Button164.BackgroundImage"), System.Drawing.Image)
        Me.Button164.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button164.FlatAppearance.BorderSize = 0
        Me.Button164.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button164.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button164.ForeColor = System.Drawing.Color.Black
        Me.Button164.Location = New System.Drawing.Point(145, 106)
        Me.Button164.Margin = New System.Windows.Forms.Padding(1)
        Me.Button164.Name = "Button164"
        Me.Button164.Size = New System.Drawing.Size(70, 70)
        Me.Button164.TabIndex = 5
        Me.Button164.Tag = "NUMPAD"
        Me.Button164.Text = "6"
        Me.Button164.UseVisualStyleBackColor = False
        '
        'Button165
        '
        Me.Button165.BackColor = System.Drawing.Color.Black
        Me.Button165.BackgroundImage = CType(resources.GetObject("Button165.BackgroundImage"), System.Drawing.Image)
        Me.Button165.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button165.FlatAppearance.BorderSize = 0
        Me.Button165.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button165.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button165.ForeColor = System.Drawing.Color.Black
        Me.Button165.Location = New System.Drawing.Point(1, 178)
        Me.Button165.Margin = New System.Windows.Forms.Padding(1)
        Me.Button165.Name = "Button165"
        Me.Button165.Size = New System.Drawing.Size(70, 70)
        Me.Button165.TabIndex = 6
        Me.Button165.Tag = "NUMPAD"
        Me.Button165.Text = "7"
        Me.Button165.UseVisualStyleBackColor = False
        '
        'Button166
        '
        Me.Button166.BackColor = System.Drawing.Color.Black
        Me.Button166.BackgroundImage = CType(resources.GetObject("Button166.BackgroundImage"), System.Drawing.Image)
        Me.Button166.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button166.FlatAppearance.BorderSize = 0
        Me.Button166.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button166.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button166.ForeColor = System.Drawing.Color.Black
        Me.Button166.Location = New System.Drawing.Point(73, 178)
        Me.Button166.Margin = New System.Windows.Forms.Padding(1)
        Me.Button166.Name = "Button166"
        Me.Button166.Size = New System.Drawing.Size(70, 70)
        Me.Button166.TabIndex = 7
        Me.Button166.Tag = "NUMPAD"
        Me.Button166.Text = "8"
        Me.Button166.UseVisualStyleBackColor = False
        '
        'Button167
        '
        Me.Button167.BackColor = System.Drawing.Color.Black
        Me.Button167.BackgroundImage = CType(resources.GetObject("Button167.BackgroundImage"), System.Drawing.Image)
        Me.Button167.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button167.FlatAppearance.BorderSize = 0
        Me.Button167.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button167.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button167.ForeColor = System.Drawing.Color.Black
        Me.Button167.Location = New System.Drawing.Point(145, 178)
        Me.Button167.Margin = New System.Windows.Forms.Padding(1)
        Me.Button167.Name = "Button167"
        Me.Button167.Size = New System.Drawing.Size(70, 70)
        Me.Button167.TabIndex = 8
        Me.Button167.Tag = "NUMPAD"
        Me.Button167.Text = "9"
        Me.Button167.UseVisualStyleBackColor = False
        '
        'Button168
        '
        Me.Button168.BackColor = System.Drawing.Color.Transparent
        Me.Button168.BackgroundImage = CType(resources.GetObject("Button168.BackgroundImage"), System.Drawing.Image)
        Me.Button168.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button168.FlatAppearance.BorderSize = 0
        Me.Button168.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button168.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button168.ForeColor = System.Drawing.Color.Black
        Me.Button168.Location = New System.Drawing.Point(1, 250)
        Me.Button168.Margin = New System.Windows.Forms.Padding(1)
        Me.Button168.Name = "Button168"
        Me.Button168.Size = New System.Drawing.Size(70, 70)
        Me.Button168.TabIndex = 13
        Me.Button168.Tag = "NUMPADCLEAR"
        Me.Button168.Text = "Clear"
        Me.Button168.UseVisualStyleBackColor = False
        '
        'Button169
        '
        Me.Button169.BackColor = System.Drawing.Color.Black
        Me.Button169.BackgroundImage = CType(resources.GetObject("Button169.BackgroundImage"), System.Drawing.Image)
        Me.Button169.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button169.FlatAppearance.BorderSize = 0
        Me.Button169.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button169.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button169.ForeColor = System.Drawing.Color.Black
        Me.Button169.Location = New System.Drawing.Point(73, 250)
        Me.Button169.Margin = New System.Windows.Forms.Padding(1)
        Me.Button169.Name = "Button169"
        Me.Button169.Size = New System.Drawing.Size(70, 70)
        Me.Button169.TabIndex = 10
        Me.Button169.Tag = "NUMPAD"
        Me.Button169.Text = "0"
        Me.Button169.UseVisualStyleBackColor = False
        '
        'Button170
        '
        Me.Button170.BackColor = System.Drawing.Color.DarkRed
        Me.Button170.BackgroundImage = CType(resources.GetObject("Button170.BackgroundImage"), System.Drawing.Image)
        Me.Button170.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button170.FlatAppearance.BorderSize = 0
        Me.Button170.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button170.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button170.ForeColor = System.Drawing.Color.Black
        Me.Button170.Location = New System.Drawing.Point(145, 250)
        Me.Button170.Margin = New System.Windows.Forms.Padding(1)
        Me.Button170.Name = "Button170"
        Me.Button170.Size = New System.Drawing.Size(70, 70)
        Me.Button170.TabIndex = 9
        Me.Button170.Tag = "NUMPAD"
        Me.Button170.Text = "Enter"
        Me.Button170.UseVisualStyleBackColor = False
        '
        'btnPrintTab
        '
        Me.btnPrintTab.BackgroundImage = CType(resources.GetObject("btnPrintTab.BackgroundImage"), System.Drawing.Image)
        Me.btnPrintTab.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrintTab.FlatAppearance.BorderSize = 0
        Me.btnPrintTab.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrintTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintTab.ForeColor = System.Drawing.Color.White
        Me.btnPrintTab.Location = New System.Drawing.Point(313, 579)
        Me.btnPrintTab.Name = "btnPrintTab"
        Me.btnPrintTab.Size = New System.Drawing.Size(115, 90)
        Me.btnPrintTab.TabIndex = 27
        Me.btnPrintTab.Tag = "btnColorBlue"
        Me.btnPrintTab.Text = "Print Tab"
        Me.btnPrintTab.UseVisualStyleBackColor = True
        '
        'btnAllTabs
        '
        Me.btnAllTabs.BackgroundImage = CType(resources.GetObject("btnAllTabs.BackgroundImage"), System.Drawing.Image)
        Me.btnAllTabs.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAllTabs.FlatAppearance.BorderSize = 0
        Me.btnAllTabs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAllTabs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAllTabs.ForeColor = System.Drawing.Color.White
        Me.btnAllTabs.Location = New System.Drawing.Point(0, 579)
        Me.btnAllTabs.Name = "btnAllTabs"
        Me.btnAllTabs.Size = New System.Drawing.Size(115, 90)
        Me.btnAllTabs.TabIndex = 26
        Me.btnAllTabs.Tag = "btnColorSapphire"
        Me.btnAllTabs.Text = "Show All Tabs"
        Me.btnAllTabs.UseVisualStyleBackColor = True
        Me.btnAllTabs.Visible = False
        '
        'Button154
        '
        Me.Button154.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button154.BackgroundImage = My.Resources.Resources.top_arrow
        Me.Button154.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button154.FlatAppearance.BorderSize = 0
        Me.Button154.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button154.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button154.ForeColor = System.Drawing.Color.White
        Me.Button154.Location = New System.Drawing.Point(973, 45)
        Me.Button154.Name = "Button154"
        Me.Button154.Size = New System.Drawing.Size(45, 45)
        Me.Button154.TabIndex = 25
        Me.Button154.Tag = "btnTop"
        Me.Button154.UseVisualStyleBackColor = False
        '
        'Button155
        '
        Me.Button155.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button155.BackgroundImage = My.Resources.Resources.bottom_arrow
        Me.Button155.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button155.FlatAppearance.BorderSize = 0
        Me.Button155.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button155.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button155.ForeColor = System.Drawing.Color.White
        Me.Button155.Location = New System.Drawing.Point(973, 531)
        Me.Button155.Name = "Button155"
        Me.Button155.Size = New System.Drawing.Size(45, 45)
        Me.Button155.TabIndex = 24
        Me.Button155.Tag = "btnBottom"
        Me.Button155.UseVisualStyleBackColor = False
        '
        'btnRename
        '
        Me.btnRename.BackgroundImage = CType(resources.GetObject("btnRename.BackgroundImage"), System.Drawing.Image)
        Me.btnRename.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRename.FlatAppearance.BorderSize = 0
        Me.btnRename.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRename.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRename.ForeColor = System.Drawing.Color.White
        Me.btnRename.Location = New System.Drawing.Point(431, 579)
        Me.btnRename.Name = "btnRename"
        Me.btnRename.Size = New System.Drawing.Size(115, 90)
        Me.btnRename.TabIndex = 23
        Me.btnRename.Tag = "btnColorYellow"
        Me.btnRename.Text = "Rename Tab"
        Me.btnRename.UseVisualStyleBackColor = True
        '
        'btnCombine
        '
        Me.btnCombine.BackgroundImage = CType(resources.GetObject("btnCombine.BackgroundImage"), System.Drawing.Image)
        Me.btnCombine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCombine.FlatAppearance.BorderSize = 0
        Me.btnCombine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCombine.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCombine.ForeColor = System.Drawing.Color.White
        Me.btnCombine.Location = New System.Drawing.Point(549, 579)
        Me.btnCombine.Name = "btnCombine"
        Me.btnCombine.Size = New System.Drawing.Size(115, 90)
        Me.btnCombine.TabIndex = 22
        Me.btnCombine.Tag = "btnColorPink"
        Me.btnCombine.Text = "Combine Tabs"
        Me.btnCombine.UseVisualStyleBackColor = True
        '
        'btnTransferTab
        '
        Me.btnTransferTab.BackgroundImage = CType(resources.GetObject("btnTransferTab.BackgroundImage"), System.Drawing.Image)
        Me.btnTransferTab.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTransferTab.FlatAppearance.BorderSize = 0
        Me.btnTransferTab.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTransferTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTransferTab.ForeColor = System.Drawing.Color.White
        Me.btnTransferTab.Location = New System.Drawing.Point(667, 579)
        Me.btnTransferTab.Name = "btnTransferTab"
        Me.btnTransferTab.Size = New System.Drawing.Size(115, 90)
        Me.btnTransferTab.TabIndex = 20
        Me.btnTransferTab.Tag = "btnColorGray"
        Me.btnTransferTab.Text = "Transfer Tab"
        Me.btnTransferTab.UseVisualStyleBackColor = True
        '
        'btnSplitTab
        '
        Me.btnSplitTab.BackgroundImage = CType(resources.GetObject("btnSplitTab.BackgroundImage"), System.Drawing.Image)
        Me.btnSplitTab.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSplitTab.FlatAppearance.BorderSize = 0
        Me.btnSplitTab.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSplitTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSplitTab.ForeColor = System.Drawing.Color.White
        Me.btnSplitTab.Location = New System.Drawing.Point(903, 579)
        Me.btnSplitTab.Name = "btnSplitTab"
        Me.btnSplitTab.Size = New System.Drawing.Size(115, 90)
        Me.btnSplitTab.TabIndex = 19
        Me.btnSplitTab.Tag = "btnColorGreen"
        Me.btnSplitTab.Text = "Close/Split Tab"
        Me.btnSplitTab.UseVisualStyleBackColor = True
        '
        'Button188
        '
        Me.Button188.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button188.BackgroundImage = CType(resources.GetObject("Button188.BackgroundImage"), System.Drawing.Image)
        Me.Button188.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button188.FlatAppearance.BorderSize = 0
        Me.Button188.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button188.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button188.ForeColor = System.Drawing.Color.White
        Me.Button188.Location = New System.Drawing.Point(973, 91)
        Me.Button188.Name = "Button188"
        Me.Button188.Size = New System.Drawing.Size(45, 45)
        Me.Button188.TabIndex = 16
        Me.Button188.Tag = "btnUp"
        Me.Button188.UseVisualStyleBackColor = False
        '
        'Button189
        '
        Me.Button189.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button189.BackgroundImage = CType(resources.GetObject("Button189.BackgroundImage"), System.Drawing.Image)
        Me.Button189.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button189.FlatAppearance.BorderSize = 0
        Me.Button189.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button189.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button189.ForeColor = System.Drawing.Color.White
        Me.Button189.Location = New System.Drawing.Point(973, 485)
        Me.Button189.Name = "Button189"
        Me.Button189.Size = New System.Drawing.Size(45, 45)
        Me.Button189.TabIndex = 15
        Me.Button189.Tag = "btnDown"
        Me.Button189.UseVisualStyleBackColor = False
        '
        'btnEdit2
        '
        Me.btnEdit2.BackgroundImage = CType(resources.GetObject("btnEdit2.BackgroundImage"), System.Drawing.Image)
        Me.btnEdit2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEdit2.FlatAppearance.BorderSize = 0
        Me.btnEdit2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEdit2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit2.ForeColor = System.Drawing.Color.White
        Me.btnEdit2.Location = New System.Drawing.Point(785, 579)
        Me.btnEdit2.Name = "btnEdit2"
        Me.btnEdit2.Size = New System.Drawing.Size(115, 90)
        Me.btnEdit2.TabIndex = 2
        Me.btnEdit2.Tag = "btnColorSapphire"
        Me.btnEdit2.Text = "Edit Tab"
        Me.btnEdit2.UseVisualStyleBackColor = True
        '
        'Button112
        '
        Me.Button112.BackColor = System.Drawing.Color.White
        Me.Button112.BackgroundImage = My.Resources.Resources.oc_logo_sq
        Me.Button112.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button112.Enabled = False
        Me.Button112.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button112.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button112.ForeColor = System.Drawing.Color.White
        Me.Button112.Location = New System.Drawing.Point(488, 3)
        Me.Button112.Name = "Button112"
        Me.Button112.Size = New System.Drawing.Size(48, 48)
        Me.Button112.TabIndex = 53
        Me.Button112.UseVisualStyleBackColor = False
        '
        'btnPendingOrder
        '
        Me.btnPendingOrder.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnPendingOrder.BackgroundImage = CType(resources.GetObject("btnPendingOrder.BackgroundImage"), System.Drawing.Image)
        Me.btnPendingOrder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPendingOrder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPendingOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPendingOrder.ForeColor = System.Drawing.Color.White
        Me.btnPendingOrder.Location = New System.Drawing.Point(551, 3)
        Me.btnPendingOrder.Name = "btnPendingOrder"
        Me.btnPendingOrder.Size = New System.Drawing.Size(115, 90)
        Me.btnPendingOrder.TabIndex = 2
        Me.btnPendingOrder.Tag = "btnColorSapphire"
        Me.btnPendingOrder.UseVisualStyleBackColor = False
        '
        'btnControlPanel
        '
        Me.btnControlPanel.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnControlPanel.BackgroundImage = CType(resources.GetObject("btnControlPanel.BackgroundImage"), System.Drawing.Image)
        Me.btnControlPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnControlPanel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnControlPanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnControlPanel.ForeColor = System.Drawing.Color.White
        Me.btnControlPanel.Location = New System.Drawing.Point(669, 3)
        Me.btnControlPanel.Name = "btnControlPanel"
        Me.btnControlPanel.Size = New System.Drawing.Size(115, 90)
        Me.btnControlPanel.TabIndex = 3
        Me.btnControlPanel.Tag = "btnColorBlue"
        Me.btnControlPanel.UseVisualStyleBackColor = False
        '
        'btnSignOff
        '
        Me.btnSignOff.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnSignOff.BackgroundImage = CType(resources.GetObject("btnSignOff.BackgroundImage"), System.Drawing.Image)
        Me.btnSignOff.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSignOff.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSignOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSignOff.ForeColor = System.Drawing.Color.White
        Me.btnSignOff.Location = New System.Drawing.Point(787, 3)
        Me.btnSignOff.Name = "btnSignOff"
        Me.btnSignOff.Size = New System.Drawing.Size(115, 90)
        Me.btnSignOff.TabIndex = 5
        Me.btnSignOff.Tag = "btnColorCardinal"
        Me.btnSignOff.UseVisualStyleBackColor = False
        '
        'btnTimeClock
        '
        Me.btnTimeClock.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnTimeClock.BackgroundImage = CType(resources.GetObject("btnTimeClock.BackgroundImage"), System.Drawing.Image)
        Me.btnTimeClock.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTimeClock.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTimeClock.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTimeClock.ForeColor = System.Drawing.Color.White
        Me.btnTimeClock.Location = New System.Drawing.Point(906, 3)
        Me.btnTimeClock.Name = "btnTimeClock"
        Me.btnTimeClock.Size = New System.Drawing.Size(115, 90)
        Me.btnTimeClock.TabIndex = 4
        Me.btnTimeClock.UseVisualStyleBackColor = False
        '
        'btnFinish
        '
        Me.btnFinish.BackColor = System.Drawing.SystemColors.Control
        Me.btnFinish.BackgroundImage = CType(resources.GetObject("btnFinish.BackgroundImage"), System.Drawing.Image)
        Me.btnFinish.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFinish.FlatAppearance.BorderSize = 0
        Me.btnFinish.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFinish.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFinish.Location = New System.Drawing.Point(84, 577)
        Me.btnFinish.Margin = New System.Windows.Forms.Padding(0)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.Size = New System.Drawing.Size(193, 41)
        Me.btnFinish.TabIndex = 89
        Me.btnFinish.Tag = "btnColorRed"
        Me.btnFinish.UseVisualStyleBackColor = False
        '
        'btnSelectNone
        '
        Me.btnSelectNone.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelectNone.BackgroundImage = CType(resources.GetObject("btnSelectNone.BackgroundImage"), System.Drawing.Image)
        Me.btnSelectNone.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSelectNone.FlatAppearance.BorderSize = 0
        Me.btnSelectNone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelectNone.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectNone.Location = New System.Drawing.Point(242, 691)
        Me.btnSelectNone.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSelectNone.Name = "btnSelectNone"
        Me.btnSelectNone.Size = New System.Drawing.Size(119, 71)
        Me.btnSelectNone.TabIndex = 88
        Me.btnSelectNone.Tag = "btnColorOrange"
        Me.btnSelectNone.UseVisualStyleBackColor = False
        '
        'btnSelectAll
        '
        Me.btnSelectAll.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelectAll.BackgroundImage = CType(resources.GetObject("btnSelectAll.BackgroundImage"), System.Drawing.Image)
        Me.btnSelectAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSelectAll.FlatAppearance.BorderSize = 0
        Me.btnSelectAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelectAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectAll.Location = New System.Drawing.Point(121, 691)
        Me.btnSelectAll.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(119, 71)
        Me.btnSelectAll.TabIndex = 87
        Me.btnSelectAll.Tag = "btnColorOrange"
        Me.btnSelectAll.UseVisualStyleBackColor = False
        '
        'btnSelectMultiple
        '
        Me.btnSelectMultiple.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelectMultiple.BackgroundImage = CType(resources.GetObject("btnSelectMultiple.BackgroundImage"), System.Drawing.Image)
        Me.btnSelectMultiple.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSelectMultiple.FlatAppearance.BorderSize = 0
        Me.btnSelectMultiple.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelectMultiple.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectMultiple.Location = New System.Drawing.Point(0, 691)
        Me.btnSelectMultiple.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSelectMultiple.Name = "btnSelectMultiple"
        Me.btnSelectMultiple.Size = New System.Drawing.Size(119, 71)
        Me.btnSelectMultiple.TabIndex = 86
        Me.btnSelectMultiple.Tag = "btnColorOrange"
        Me.btnSelectMultiple.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button1.BackgroundImage = My.Resources.Resources.top_arrow
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(0, 577)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(41, 41)
        Me.Button1.TabIndex = 84
        Me.Button1.Tag = "btnTop"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button3.BackgroundImage = My.Resources.Resources.up_arrow1
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.Location = New System.Drawing.Point(42, 577)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(41, 41)
        Me.Button3.TabIndex = 85
        Me.Button3.Tag = "btnUp"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button4.BackgroundImage = My.Resources.Resources.down_arrow1
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.White
        Me.Button4.Location = New System.Drawing.Point(278, 577)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(41, 41)
        Me.Button4.TabIndex = 82
        Me.Button4.Tag = "btnDown"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button5.BackgroundImage = CType(resources.GetObject("Button5.BackgroundImage"), System.Drawing.Image)
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.White
        Me.Button5.Location = New System.Drawing.Point(320, 577)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(41, 41)
        Me.Button5.TabIndex = 83
        Me.Button5.Tag = "btnBottom"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'btnSetPrice
        '
        Me.btnSetPrice.BackgroundImage = CType(resources.GetObject("btnSetPrice.BackgroundImage"), System.Drawing.Image)
        Me.btnSetPrice.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSetPrice.FlatAppearance.BorderSize = 0
        Me.btnSetPrice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSetPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnSetPrice.ForeColor = System.Drawing.Color.White
        Me.btnSetPrice.Location = New System.Drawing.Point(144, 0)
        Me.btnSetPrice.Name = "btnSetPrice"
        Me.btnSetPrice.Size = New System.Drawing.Size(71, 71)
        Me.btnSetPrice.TabIndex = 1
        Me.btnSetPrice.Tag = "btnColorOrange"
        Me.btnSetPrice.UseVisualStyleBackColor = True
        '
        'btnRemoveItems
        '
        Me.btnRemoveItems.BackgroundImage = CType(resources.GetObject("btnRemoveItems.BackgroundImage"), System.Drawing.Image)
        Me.btnRemoveItems.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRemoveItems.FlatAppearance.BorderSize = 0
        Me.btnRemoveItems.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemoveItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnRemoveItems.ForeColor = System.Drawing.Color.White
        Me.btnRemoveItems.Location = New System.Drawing.Point(0, 0)
        Me.btnRemoveItems.Name = "btnRemoveItems"
        Me.btnRemoveItems.Size = New System.Drawing.Size(71, 71)
        Me.btnRemoveItems.TabIndex = 0
        Me.btnRemoveItems.Tag = "btnColorOrange"
        Me.btnRemoveItems.UseVisualStyleBackColor = True
        '
        'btnQuantity
        '
        Me.btnQuantity.BackgroundImage = CType(resources.GetObject("btnQuantity.BackgroundImage"), System.Drawing.Image)
        Me.btnQuantity.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnQuantity.FlatAppearance.BorderSize = 0
        Me.btnQuantity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnQuantity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnQuantity.ForeColor = System.Drawing.Color.White
        Me.btnQuantity.Location = New System.Drawing.Point(216, 0)
        Me.btnQuantity.Name = "btnQuantity"
        Me.btnQuantity.Size = New System.Drawing.Size(71, 71)
        Me.btnQuantity.TabIndex = 1
        Me.btnQuantity.Tag = "btnColorOrange"
        Me.btnQuantity.UseVisualStyleBackColor = True
        '
        'btnRepeatItems
        '
        Me.btnRepeatItems.BackgroundImage = CType(resources.GetObject("btnRepeatItems.BackgroundImage"), System.Drawing.Image)
        Me.btnRepeatItems.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRepeatItems.FlatAppearance.BorderSize = 0
        Me.btnRepeatItems.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRepeatItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnRepeatItems.ForeColor = System.Drawing.Color.White
        Me.btnRepeatItems.Location = New System.Drawing.Point(72, 0)
        Me.btnRepeatItems.Name = "btnRepeatItems"
        Me.btnRepeatItems.Size = New System.Drawing.Size(71, 71)
        Me.btnRepeatItems.TabIndex = 17
        Me.btnRepeatItems.Tag = "btnColorOrange"
        Me.btnRepeatItems.UseVisualStyleBackColor = True
        '
        'btnCompItems
        '
        Me.btnCompItems.BackColor = System.Drawing.SystemColors.Control
        Me.btnCompItems.BackgroundImage = CType(resources.GetObject("btnCompItems.BackgroundImage"), System.Drawing.Image)
        Me.btnCompItems.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCompItems.FlatAppearance.BorderSize = 0
        Me.btnCompItems.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCompItems.Location = New System.Drawing.Point(288, 0)
        Me.btnCompItems.Margin = New System.Windows.Forms.Padding(0)
        Me.btnCompItems.Name = "btnCompItems"
        Me.btnCompItems.Size = New System.Drawing.Size(71, 71)
        Me.btnCompItems.TabIndex = 26
        Me.btnCompItems.Tag = "btnColorOrange"
        Me.btnCompItems.UseVisualStyleBackColor = False
        '
        'btnSeat1
        '
        Me.btnSeat1.BackColor = System.Drawing.Color.Transparent
        Me.btnSeat1.BackgroundImage = CType(resources.GetObject("btnSeat1.BackgroundImage"), System.Drawing.Image)
        Me.btnSeat1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSeat1.FlatAppearance.BorderSize = 0
        Me.btnSeat1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSeat1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeat1.Location = New System.Drawing.Point(36, 0)
        Me.btnSeat1.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSeat1.Name = "btnSeat1"
        Me.btnSeat1.Size = New System.Drawing.Size(71, 37)
        Me.btnSeat1.TabIndex = 67
        Me.btnSeat1.Tag = "btnColorOrange"
        Me.btnSeat1.Text = "1"
        Me.btnSeat1.UseVisualStyleBackColor = False
        '
        'btnSeat2
        '
        Me.btnSeat2.BackColor = System.Drawing.Color.Transparent
        Me.btnSeat2.BackgroundImage = CType(resources.GetObject("btnSeat2.BackgroundImage"), System.Drawing.Image)
        Me.btnSeat2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSeat2.FlatAppearance.BorderSize = 0
        Me.btnSeat2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSeat2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeat2.Location = New System.Drawing.Point(108, 0)
        Me.btnSeat2.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSeat2.Name = "btnSeat2"
        Me.btnSeat2.Size = New System.Drawing.Size(71, 37)
        Me.btnSeat2.TabIndex = 68
        Me.btnSeat2.Tag = "btnColorOrange"
        Me.btnSeat2.Text = "2"
        Me.btnSeat2.UseVisualStyleBackColor = False
        '
        'btnSeatNext
        '
        Me.btnSeatNext.BackColor = System.Drawing.Color.Transparent
        Me.btnSeatNext.BackgroundImage = CType(resources.GetObject("btnSeatNext.BackgroundImage"), System.Drawing.Image)
        Me.btnSeatNext.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSeatNext.FlatAppearance.BorderSize = 0
        Me.btnSeatNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSeatNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeatNext.Location = New System.Drawing.Point(324, 0)
        Me.btnSeatNext.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSeatNext.Name = "btnSeatNext"
        Me.btnSeatNext.Size = New System.Drawing.Size(35, 75)
        Me.btnSeatNext.TabIndex = 76
        Me.btnSeatNext.Tag = "btnColorOrange"
        Me.btnSeatNext.Text = ">"
        Me.btnSeatNext.UseVisualStyleBackColor = False
        '
        'btnSeat3
        '
        Me.btnSeat3.BackColor = System.Drawing.Color.Transparent
        Me.btnSeat3.BackgroundImage = CType(resources.GetObject("btnSeat3.BackgroundImage"), System.Drawing.Image)
        Me.btnSeat3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSeat3.FlatAppearance.BorderSize = 0
        Me.btnSeat3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSeat3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeat3.Location = New System.Drawing.Point(180, 0)
        Me.btnSeat3.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSeat3.Name = "btnSeat3"
        Me.btnSeat3.Size = New System.Drawing.Size(71, 37)
        Me.btnSeat3.TabIndex = 69
        Me.btnSeat3.Tag = "btnColorOrange"
        Me.btnSeat3.Text = "3"
        Me.btnSeat3.UseVisualStyleBackColor = False
        '
        'btnSeat7
        '
        Me.btnSeat7.BackColor = System.Drawing.Color.Transparent
        Me.btnSeat7.BackgroundImage = CType(resources.GetObject("btnSeat7.BackgroundImage"), System.Drawing.Image)
        Me.btnSeat7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSeat7.FlatAppearance.BorderSize = 0
        Me.btnSeat7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSeat7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeat7.Location = New System.Drawing.Point(180, 38)
        Me.btnSeat7.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSeat7.Name = "btnSeat7"
        Me.btnSeat7.Size = New System.Drawing.Size(71, 37)
        Me.btnSeat7.TabIndex = 75
        Me.btnSeat7.Tag = "btnColorOrange"
        Me.btnSeat7.Text = "7"
        Me.btnSeat7.UseVisualStyleBackColor = False
        '
        'btnSeat6
        '
        Me.btnSeat6.BackColor = System.Drawing.Color.Transparent
        Me.btnSeat6.BackgroundImage = CType(resources.GetObject("btnSeat6.BackgroundImage"), System.Drawing.Image)
        Me.btnSeat6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSeat6.FlatAppearance.BorderSize = 0
        Me.btnSeat6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSeat6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeat6.Location = New System.Drawing.Point(108, 38)
        Me.btnSeat6.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSeat6.Name = "btnSeat6"
        Me.btnSeat6.Size = New System.Drawing.Size(71, 37)
        Me.btnSeat6.TabIndex = 74
        Me.btnSeat6.Tag = "btnColorOrange"
        Me.btnSeat6.Text = "6"
        Me.btnSeat6.UseVisualStyleBackColor = False
        '
        'btnSeat8
        '
        Me.btnSeat8.BackColor = System.Drawing.Color.Transparent
        Me.btnSeat8.BackgroundImage = CType(resources.GetObject("btnSeat8.BackgroundImage"), System.Drawing.Image)
        Me.btnSeat8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSeat8.FlatAppearance.BorderSize = 0
        Me.btnSeat8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSeat8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeat8.Location = New System.Drawing.Point(252, 38)
        Me.btnSeat8.Margin = New System.Windows.Forms.Padding(0)
    End Sub

End Class
