Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart14()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        '
        'btnDriverOut
        '
        Me.btnDriverOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDriverOut.ForeColor = System.Drawing.Color.White
        Me.btnDriverOut.Location = New System.Drawing.Point(903, 486)
        Me.btnDriverOut.Name = "btnDriverOut"
        Me.btnDriverOut.Size = New System.Drawing.Size(115, 90)
        Me.btnDriverOut.TabIndex = 29
        Me.btnDriverOut.Tag = "btnColorGreen"
        Me.btnDriverOut.Text = "Out For Delivery"
        Me.btnDriverOut.UseVisualStyleBackColor = False
        Me.btnDriverOut.Visible = False
        '
        'btnEditDelivery
        '
        Me.btnEditDelivery.BackColor = System.Drawing.Color.White
        Me.btnEditDelivery.BackgroundImage = CType(resources.GetObject("btnEditDelivery.BackgroundImage"), System.Drawing.Image)
        Me.btnEditDelivery.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEditDelivery.FlatAppearance.BorderSize = 0
        Me.btnEditDelivery.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEditDelivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditDelivery.ForeColor = System.Drawing.Color.White
        Me.btnEditDelivery.Location = New System.Drawing.Point(667, 486)
        Me.btnEditDelivery.Name = "btnEditDelivery"
        Me.btnEditDelivery.Size = New System.Drawing.Size(115, 90)
        Me.btnEditDelivery.TabIndex = 31
        Me.btnEditDelivery.Tag = "btnColorSapphire"
        Me.btnEditDelivery.Text = "Edit Order"
        Me.btnEditDelivery.UseVisualStyleBackColor = False
        Me.btnEditDelivery.Visible = False
        '
        'btnCancelDelivery
        '
        Me.btnCancelDelivery.BackColor = System.Drawing.Color.White
        Me.btnCancelDelivery.BackgroundImage = CType(resources.GetObject("btnCancelDelivery.BackgroundImage"), System.Drawing.Image)
        Me.btnCancelDelivery.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancelDelivery.FlatAppearance.BorderSize = 0
        Me.btnCancelDelivery.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelDelivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelDelivery.ForeColor = System.Drawing.Color.White
        Me.btnCancelDelivery.Location = New System.Drawing.Point(785, 486)
        Me.btnCancelDelivery.Name = "btnCancelDelivery"
        Me.btnCancelDelivery.Size = New System.Drawing.Size(115, 90)
        Me.btnCancelDelivery.TabIndex = 30
        Me.btnCancelDelivery.Tag = "btnColorRed"
        Me.btnCancelDelivery.Text = "Cancel Order"
        Me.btnCancelDelivery.UseVisualStyleBackColor = False
        Me.btnCancelDelivery.Visible = False
        '
        'btnReprintDelivery
        '
        Me.btnReprintDelivery.BackColor = System.Drawing.Color.White
        Me.btnReprintDelivery.BackgroundImage = CType(resources.GetObject("btnReprintDelivery.BackgroundImage"), System.Drawing.Image)
        Me.btnReprintDelivery.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnReprintDelivery.FlatAppearance.BorderSize = 0
        Me.btnReprintDelivery.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReprintDelivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReprintDelivery.ForeColor = System.Drawing.Color.White
        Me.btnReprintDelivery.Location = New System.Drawing.Point(549, 486)
        Me.btnReprintDelivery.Name = "btnReprintDelivery"
        Me.btnReprintDelivery.Size = New System.Drawing.Size(115, 90)
        Me.btnReprintDelivery.TabIndex = 35
        Me.btnReprintDelivery.Tag = "btnColorGray"
        Me.btnReprintDelivery.Text = "Reprint Tickets"
        Me.btnReprintDelivery.UseVisualStyleBackColor = False
        Me.btnReprintDelivery.Visible = False
        '
        'Button216
        '
        Me.Button216.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button216.BackgroundImage = CType(resources.GetObject("Button216.BackgroundImage"), System.Drawing.Image)
        Me.Button216.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button216.FlatAppearance.BorderSize = 0
        Me.Button216.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button216.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button216.ForeColor = System.Drawing.Color.White
        Me.Button216.Location = New System.Drawing.Point(973, 531)
        Me.Button216.Name = "Button216"
        Me.Button216.Size = New System.Drawing.Size(45, 45)
        Me.Button216.TabIndex = 28
        Me.Button216.Tag = "btnDown"
        Me.Button216.UseVisualStyleBackColor = False
        '
        'Button217
        '
        Me.Button217.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button217.BackgroundImage = CType(resources.GetObject("Button217.BackgroundImage"), System.Drawing.Image)
        Me.Button217.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button217.FlatAppearance.BorderSize = 0
        Me.Button217.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button217.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button217.ForeColor = System.Drawing.Color.White
        Me.Button217.Location = New System.Drawing.Point(973, 45)
        Me.Button217.Name = "Button217"
        Me.Button217.Size = New System.Drawing.Size(45, 45)
        Me.Button217.TabIndex = 29
        Me.Button217.Tag = "btnUp"
        Me.Button217.UseVisualStyleBackColor = False
        '
        'btnEditDine
        '
        Me.btnEditDine.BackColor = System.Drawing.Color.White
        Me.btnEditDine.BackgroundImage = CType(resources.GetObject("btnEditDine.BackgroundImage"), System.Drawing.Image)
        Me.btnEditDine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEditDine.FlatAppearance.BorderSize = 0
        Me.btnEditDine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEditDine.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditDine.ForeColor = System.Drawing.Color.White
        Me.btnEditDine.Location = New System.Drawing.Point(667, 579)
        Me.btnEditDine.Name = "btnEditDine"
        Me.btnEditDine.Size = New System.Drawing.Size(115, 90)
        Me.btnEditDine.TabIndex = 12
        Me.btnEditDine.Tag = "btnColorSapphire"
        Me.btnEditDine.UseVisualStyleBackColor = False
        Me.btnEditDine.Visible = False
        '
        'btnCancelDine
        '
        Me.btnCancelDine.BackColor = System.Drawing.Color.White
        Me.btnCancelDine.BackgroundImage = CType(resources.GetObject("btnCancelDine.BackgroundImage"), System.Drawing.Image)
        Me.btnCancelDine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancelDine.FlatAppearance.BorderSize = 0
        Me.btnCancelDine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelDine.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelDine.ForeColor = System.Drawing.Color.White
        Me.btnCancelDine.Location = New System.Drawing.Point(785, 579)
        Me.btnCancelDine.Name = "btnCancelDine"
        Me.btnCancelDine.Size = New System.Drawing.Size(115, 90)
        Me.btnCancelDine.TabIndex = 10
        Me.btnCancelDine.Tag = "btnColorRed"
        Me.btnCancelDine.UseVisualStyleBackColor = False
        Me.btnCancelDine.Visible = False
        '
        'btnCheckDine
        '
        Me.btnCheckDine.BackColor = System.Drawing.Color.DarkGreen
        Me.btnCheckDine.BackgroundImage = CType(resources.GetObject("btnCheckDine.BackgroundImage"), System.Drawing.Image)
        Me.btnCheckDine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCheckDine.FlatAppearance.BorderSize = 0
        Me.btnCheckDine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCheckDine.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCheckDine.ForeColor = System.Drawing.Color.White
        Me.btnCheckDine.Location = New System.Drawing.Point(903, 579)
        Me.btnCheckDine.Name = "btnCheckDine"
        Me.btnCheckDine.Size = New System.Drawing.Size(115, 90)
        Me.btnCheckDine.TabIndex = 8
        Me.btnCheckDine.Tag = "btnColorGreen"
        Me.btnCheckDine.UseVisualStyleBackColor = False
        Me.btnCheckDine.Visible = False
        '
        'btnKitchenCancel
        '
        Me.btnKitchenCancel.BackgroundImage = My.Resources.menu_button_red
        Me.btnKitchenCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnKitchenCancel.FlatAppearance.BorderSize = 0
        Me.btnKitchenCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKitchenCancel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKitchenCancel.ForeColor = System.Drawing.Color.White
        Me.btnKitchenCancel.Location = New System.Drawing.Point(0, 579)
        Me.btnKitchenCancel.Name = "btnKitchenCancel"
        Me.btnKitchenCancel.Size = New System.Drawing.Size(115, 90)
        Me.btnKitchenCancel.TabIndex = 35
        Me.btnKitchenCancel.Tag = "btnColorRed"
        Me.btnKitchenCancel.Text = "Cancel"
        Me.btnKitchenCancel.UseVisualStyleBackColor = True
        '
        'btnKitchenAll
        '
        Me.btnKitchenAll.BackgroundImage = CType(resources.GetObject("btnKitchenAll.BackgroundImage"), System.Drawing.Image)
        Me.btnKitchenAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnKitchenAll.FlatAppearance.BorderSize = 0
        Me.btnKitchenAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKitchenAll.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKitchenAll.ForeColor = System.Drawing.Color.White
        Me.btnKitchenAll.Location = New System.Drawing.Point(452, 579)
        Me.btnKitchenAll.Name = "btnKitchenAll"
        Me.btnKitchenAll.Size = New System.Drawing.Size(115, 90)
        Me.btnKitchenAll.TabIndex = 34
        Me.btnKitchenAll.Tag = "btnColorGreen"
        Me.btnKitchenAll.Text = "Send All To Kitchen"
        Me.btnKitchenAll.UseVisualStyleBackColor = True
        '
        'btnKitchenSend
        '
        Me.btnKitchenSend.BackgroundImage = CType(resources.GetObject("btnKitchenSend.BackgroundImage"), System.Drawing.Image)
        Me.btnKitchenSend.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnKitchenSend.FlatAppearance.BorderSize = 0
        Me.btnKitchenSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKitchenSend.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKitchenSend.ForeColor = System.Drawing.Color.White
        Me.btnKitchenSend.Location = New System.Drawing.Point(903, 579)
        Me.btnKitchenSend.Name = "btnKitchenSend"
        Me.btnKitchenSend.Size = New System.Drawing.Size(115, 90)
        Me.btnKitchenSend.TabIndex = 33
        Me.btnKitchenSend.Tag = "btnColorBlue"
        Me.btnKitchenSend.Text = "Send To Kitchen"
        Me.btnKitchenSend.UseVisualStyleBackColor = True
        '
        'Button115
        '
        Me.Button115.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button115.BackgroundImage = CType(resources.GetObject("Button115.BackgroundImage"), System.Drawing.Image)
        Me.Button115.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button115.FlatAppearance.BorderSize = 0
        Me.Button115.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button115.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button115.ForeColor = System.Drawing.Color.White
        Me.Button115.Location = New System.Drawing.Point(973, 531)
        Me.Button115.Name = "Button115"
        Me.Button115.Size = New System.Drawing.Size(45, 45)
        Me.Button115.TabIndex = 28
        Me.Button115.Tag = "btnDown"
        Me.Button115.UseVisualStyleBackColor = False
        '
        'Button116
        '
        Me.Button116.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button116.BackgroundImage = CType(resources.GetObject("Button116.BackgroundImage"), System.Drawing.Image)
        Me.Button116.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button116.FlatAppearance.BorderSize = 0
        Me.Button116.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button116.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button116.ForeColor = System.Drawing.Color.White
        Me.Button116.Location = New System.Drawing.Point(973, 45)
        Me.Button116.Name = "Button116"
        Me.Button116.Size = New System.Drawing.Size(45, 45)
        Me.Button116.TabIndex = 29
        Me.Button116.Tag = "btnUp"
        Me.Button116.UseVisualStyleBackColor = False
        '
        'btnEditDriveThru
        '
        Me.btnEditDriveThru.BackColor = System.Drawing.Color.White
        Me.btnEditDriveThru.BackgroundImage = CType(resources.GetObject("btnEditDriveThru.BackgroundImage"), System.Drawing.Image)
        Me.btnEditDriveThru.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEditDriveThru.FlatAppearance.BorderSize = 0
        Me.btnEditDriveThru.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEditDriveThru.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditDriveThru.ForeColor = System.Drawing.Color.White
        Me.btnEditDriveThru.Location = New System.Drawing.Point(667, 576)
        Me.btnEditDriveThru.Name = "btnEditDriveThru"
        Me.btnEditDriveThru.Size = New System.Drawing.Size(115, 90)
        Me.btnEditDriveThru.TabIndex = 12
        Me.btnEditDriveThru.Tag = "btnColorSapphire"
        Me.btnEditDriveThru.UseVisualStyleBackColor = False
        '
        'btnDriveThruCancel
        '
        Me.btnDriveThruCancel.BackColor = System.Drawing.Color.White
        Me.btnDriveThruCancel.BackgroundImage = CType(resources.GetObject("btnDriveThruCancel.BackgroundImage"), System.Drawing.Image)
        Me.btnDriveThruCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDriveThruCancel.FlatAppearance.BorderSize = 0
        Me.btnDriveThruCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDriveThruCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDriveThruCancel.ForeColor = System.Drawing.Color.White
        Me.btnDriveThruCancel.Location = New System.Drawing.Point(785, 576)
        Me.btnDriveThruCancel.Name = "btnDriveThruCancel"
        Me.btnDriveThruCancel.Size = New System.Drawing.Size(115, 90)
        Me.btnDriveThruCancel.TabIndex = 10
        Me.btnDriveThruCancel.Tag = "btnColorRed"
        Me.btnDriveThruCancel.UseVisualStyleBackColor = False
        Me.btnDriveThruCancel.Visible = False
        '
        'btnDriveThruPayout
        '
        Me.btnDriveThruPayout.BackColor = System.Drawing.Color.DarkGreen
        Me.btnDriveThruPayout.BackgroundImage = CType(resources.GetObject("btnDriveThruPayout.BackgroundImage"), System.Drawing.Image)
        Me.btnDriveThruPayout.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDriveThruPayout.FlatAppearance.BorderSize = 0
        Me.btnDriveThruPayout.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDriveThruPayout.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDriveThruPayout.ForeColor = System.Drawing.Color.White
        Me.btnDriveThruPayout.Location = New System.Drawing.Point(903, 576)
        Me.btnDriveThruPayout.Name = "btnDriveThruPayout"
        Me.btnDriveThruPayout.Size = New System.Drawing.Size(115, 90)
        Me.btnDriveThruPayout.TabIndex = 8
        Me.btnDriveThruPayout.Tag = "btnColorGreen"
        Me.btnDriveThruPayout.UseVisualStyleBackColor = False
        Me.btnDriveThruPayout.Visible = False
        '
        'Button105
        '
        Me.Button105.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button105.BackgroundImage = CType(resources.GetObject("Button105.BackgroundImage"), System.Drawing.Image)
        Me.Button105.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button105.FlatAppearance.BorderSize = 0
        Me.Button105.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button105.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button105.ForeColor = System.Drawing.Color.White
        Me.Button105.Location = New System.Drawing.Point(973, 531)
        Me.Button105.Name = "Button105"
        Me.Button105.Size = New System.Drawing.Size(45, 45)
        Me.Button105.TabIndex = 28
        Me.Button105.Tag = "btnDown"
        Me.Button105.UseVisualStyleBackColor = False
        '
        'Button111
        '
        Me.Button111.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button111.BackgroundImage = CType(resources.GetObject("Button111.BackgroundImage"), System.Drawing.Image)
        Me.Button111.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button111.FlatAppearance.BorderSize = 0
        Me.Button111.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button111.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button111.ForeColor = System.Drawing.Color.White
        Me.Button111.Location = New System.Drawing.Point(973, 45)
        Me.Button111.Name = "Button111"
        Me.Button111.Size = New System.Drawing.Size(45, 45)
        Me.Button111.TabIndex = 29
        Me.Button111.Tag = "btnUp"
        Me.Button111.UseVisualStyleBackColor = False
        '
        'btnDriveEdit
        '
        Me.btnDriveEdit.BackColor = System.Drawing.Color.White
        Me.btnDriveEdit.BackgroundImage = CType(resources.GetObject("btnDriveEdit.BackgroundImage"), System.Drawing.Image)
        Me.btnDriveEdit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDriveEdit.FlatAppearance.BorderSize = 0
        Me.btnDriveEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDriveEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDriveEdit.ForeColor = System.Drawing.Color.White
        Me.btnDriveEdit.Location = New System.Drawing.Point(667, 576)
        Me.btnDriveEdit.Name = "btnDriveEdit"
        Me.btnDriveEdit.Size = New System.Drawing.Size(115, 90)
        Me.btnDriveEdit.TabIndex = 12
        Me.btnDriveEdit.Tag = "btnColorSapphire"
        Me.btnDriveEdit.UseVisualStyleBackColor = False
        '
        'btnDriveCancel
        '
        Me.btnDriveCancel.BackColor = System.Drawing.Color.White
        Me.btnDriveCancel.BackgroundImage = CType(resources.GetObject("btnDriveCancel.BackgroundImage"), System.Drawing.Image)
        Me.btnDriveCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDriveCancel.FlatAppearance.BorderSize = 0
        Me.btnDriveCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDriveCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDriveCancel.ForeColor = System.Drawing.Color.White
        Me.btnDriveCancel.Location = New System.Drawing.Point(785, 576)
        Me.btnDriveCancel.Name = "btnDriveCancel"
        Me.btnDriveCancel.Size = New System.Drawing.Size(115, 90)
        Me.btnDriveCancel.TabIndex = 10
        Me.btnDriveCancel.Tag = "btnColorRed"
        Me.btnDriveCancel.UseVisualStyleBackColor = False
        Me.btnDriveCancel.Visible = False
        '
        'btnDrivePayout
        '
        Me.btnDrivePayout.BackColor = System.Drawing.Color.DarkGreen
        Me.btnDrivePayout.BackgroundImage = CType(resources.GetObject("btnDrivePayout.BackgroundImage"), System.Drawing.Image)
        Me.btnDrivePayout.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDrivePayout.FlatAppearance.BorderSize = 0
        Me.btnDrivePayout.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDrivePayout.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDrivePayout.ForeColor = System.Drawing.Color.White
        Me.btnDrivePayout.Location = New System.Drawing.Point(903, 576)
        Me.btnDrivePayout.Name = "btnDrivePayout"
        Me.btnDrivePayout.Size = New System.Drawing.Size(115, 90)
        Me.btnDrivePayout.TabIndex = 8
        Me.btnDrivePayout.Tag = "btnColorGreen"
        Me.btnDrivePayout.UseVisualStyleBackColor = False
        Me.btnDrivePayout.Visible = False
        '
        'btnPrintTakeout
        '
        Me.btnPrintTakeout.BackColor = System.Drawing.Color.White
        Me.btnPrintTakeout.BackgroundImage = My.Resources.reprint2
        Me.btnPrintTakeout.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrintTakeout.FlatAppearance.BorderSize = 0
        Me.btnPrintTakeout.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrintTakeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintTakeout.ForeColor = System.Drawing.Color.White
        Me.btnPrintTakeout.Location = New System.Drawing.Point(549, 576)
        Me.btnPrintTakeout.Name = "btnPrintTakeout"
        Me.btnPrintTakeout.Size = New System.Drawing.Size(115, 90)
        Me.btnPrintTakeout.TabIndex = 30
        Me.btnPrintTakeout.Tag = "btnColorGray"
        Me.btnPrintTakeout.UseVisualStyleBackColor = False
        '
        'Button204
        '
        Me.Button204.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button204.BackgroundImage = CType(resources.GetObject("Button204.BackgroundImage"), System.Drawing.Image)
        Me.Button204.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button204.FlatAppearance.BorderSize = 0
        Me.Button204.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button204.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button204.ForeColor = System.Drawing.Color.White
        Me.Button204.Location = New System.Drawing.Point(973, 531)
        Me.Button204.Name = "Button204"
        Me.Button204.Size = New System.Drawing.Size(45, 45)
        Me.Button204.TabIndex = 28
        Me.Button204.Tag = "btnDown"
        Me.Button204.UseVisualStyleBackColor = False
        '
        'Button215
        '
        Me.Button215.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button215.BackgroundImage = CType(resources.GetObject("Button215.BackgroundImage"), System.Drawing.Image)
        Me.Button215.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button215.FlatAppearance.BorderSize = 0
        Me.Button215.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button215.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button215.ForeColor = System.Drawing.Color.White
        Me.Button215.Location = New System.Drawing.Point(973, 45)
        Me.Button215.Name = "Button215"
        Me.Button215.Size = New System.Drawing.Size(45, 45)
        Me.Button215.TabIndex = 29
        Me.Button215.Tag = "btnUp"
        Me.Button215.UseVisualStyleBackColor = False
        '
        'btnEditTakeout
        '
        Me.btnEditTakeout.BackColor = System.Drawing.Color.White
        Me.btnEditTakeout.BackgroundImage = CType(resources.GetObject("btnEditTakeout.BackgroundImage"), System.Drawing.Image)
        Me.btnEditTakeout.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEditTakeout.FlatAppearance.BorderSize = 0
        Me.btnEditTakeout.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEditTakeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditTakeout.ForeColor = System.Drawing.Color.White
        Me.btnEditTakeout.Location = New System.Drawing.Point(667, 576)
        Me.btnEditTakeout.Name = "btnEditTakeout"
        Me.btnEditTakeout.Size = New System.Drawing.Size(115, 90)
        Me.btnEditTakeout.TabIndex = 12
        Me.btnEditTakeout.Tag = "btnColorSapphire"
        Me.btnEditTakeout.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.White
        Me.btnCancel.BackgroundImage = CType(resources.GetObject("btnCancel.BackgroundImage"), System.Drawing.Image)
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(785, 576)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(115, 90)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Tag = "btnColorRed"
        Me.btnCancel.UseVisualStyleBackColor = False
        Me.btnCancel.Visible = False
        '
        'btnPayOut
        '
        Me.btnPayOut.BackColor = System.Drawing.Color.DarkGreen
        Me.btnPayOut.BackgroundImage = CType(resources.GetObject("btnPayOut.BackgroundImage"), System.Drawing.Image)
        Me.btnPayOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPayOut.FlatAppearance.BorderSize = 0
        Me.btnPayOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPayOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPayOut.ForeColor = System.Drawing.Color.White
        Me.btnPayOut.Location = New System.Drawing.Point(903, 576)
        Me.btnPayOut.Name = "btnPayOut"
        Me.btnPayOut.Size = New System.Drawing.Size(115, 90)
        Me.btnPayOut.TabIndex = 8
        Me.btnPayOut.Tag = "btnColorGreen"
        Me.btnPayOut.UseVisualStyleBackColor = False
        Me.btnPayOut.Visible = False
        '
        'btnDriveThruOrders
        '
        Me.btnDriveThruOrders.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnDriveThruOrders.BackgroundImage = My.Resources.drive_thru
        Me.btnDriveThruOrders.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDriveThruOrders.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDriveThruOrders.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDriveThruOrders.ForeColor = System.Drawing.Color.White
        Me.btnDriveThruOrders.Location = New System.Drawing.Point(118, 0)
        Me.btnDriveThruOrders.Name = "btnDriveThruOrders"
        Me.btnDriveThruOrders.Size = New System.Drawing.Size(115, 90)
        Me.btnDriveThruOrders.TabIndex = 5
        Me.btnDriveThruOrders.Tag = "btnBlue"
        Me.btnDriveThruOrders.UseVisualStyleBackColor = False
        '
        'btnOrderScreen
        '
        Me.btnOrderScreen.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnOrderScreen.BackgroundImage = My.Resources.back_green1
        Me.btnOrderScreen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOrderScreen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOrderScreen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOrderScreen.ForeColor = System.Drawing.Color.White
        Me.btnOrderScreen.Location = New System.Drawing.Point(0, 0)
        Me.btnOrderScreen.Name = "btnOrderScreen"
        Me.btnOrderScreen.Size = New System.Drawing.Size(115, 90)
        Me.btnOrderScreen.TabIndex = 4
        Me.btnOrderScreen.UseVisualStyleBackColor = False
        '
        'btnPendingDrive
        '
        Me.btnPendingDrive.BackgroundImage = My.Resources.drive_thru
        Me.btnPendingDrive.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPendingDrive.FlatAppearance.BorderSize = 0
        Me.btnPendingDrive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPendingDrive.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPendingDrive.Location = New System.Drawing.Point(121, 3)
        Me.btnPendingDrive.Name = "btnPendingDrive"
        Me.btnPendingDrive.Size = New System.Drawing.Size(115, 90)
        Me.btnPendingDrive.TabIndex = 54
        Me.btnPendingDrive.Tag = "btnColorSapphire"
        Me.btnPendingDrive.UseVisualStyleBackColor = True
        Me.btnPendingDrive.Visible = False
        '
        'btnContinue
        '
        Me.btnContinue.BackColor = System.Drawing.Color.Transparent
        Me.btnContinue.BackgroundImage = CType(resources.GetObject("btnContinue.BackgroundImage"), System.Drawing.Image)
        Me.btnContinue.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnContinue.FlatAppearance.BorderSize = 0
        Me.btnContinue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnContinue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContinue.Location = New System.Drawing.Point(121, 3)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Size = New System.Drawing.Size(115, 90)
        Me.btnContinue.TabIndex = 74
        Me.btnContinue.Tag = "btnColorBlue"
        Me.btnContinue.UseVisualStyleBackColor = False
        Me.btnContinue.Visible = False
        '
        'btnCurrentOrder
        '
        Me.btnCurrentOrder.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnCurrentOrder.BackgroundImage = CType(resources.GetObject("btnCurrentOrder.BackgroundImage"), System.Drawing.Image)
        Me.btnCurrentOrder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCurrentOrder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCurrentOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCurrentOrder.ForeColor = System.Drawing.Color.White
        Me.btnCurrentOrder.Location = New System.Drawing.Point(121, 3)
        Me.btnCurrentOrder.Name = "btnCurrentOrder"
        Me.btnCurrentOrder.Size = New System.Drawing.Size(115, 90)
        Me.btnCurrentOrder.TabIndex = 3
        Me.btnCurrentOrder.Tag = "btnColorOrange"
        Me.btnCurrentOrder.UseVisualStyleBackColor = False
        '
        'btnBarSelectTable
        '
        Me.btnBarSelectTable.BackgroundImage = CType(resources.GetObject("btnBarSelectTable.BackgroundImage"), System.Drawing.Image)
        Me.btnBarSelectTable.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBarSelectTable.FlatAppearance.BorderSize = 0
        Me.btnBarSelectTable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBarSelectTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBarSelectTable.Location = New System.Drawing.Point(121, 3)
        Me.btnBarSelectTable.Name = "btnBarSelectTable"
        Me.btnBarSelectTable.Size = New System.Drawing.Size(115, 90)
        Me.btnBarSelectTable.TabIndex = 78
        Me.btnBarSelectTable.Tag = "btnColorSapphire"
        Me.btnBarSelectTable.UseVisualStyleBackColor = True
        Me.btnBarSelectTable.Visible = False
        '
        'btnManage
        '
        Me.btnManage.BackgroundImage = CType(resources.GetObject("btnManage.BackgroundImage"), System.Drawing.Image)
        Me.btnManage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnManage.FlatAppearance.BorderSize = 0
        Me.btnManage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnManage.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnManage.Location = New System.Drawing.Point(121, 3)
        Me.btnManage.Name = "btnManage"
        Me.btnManage.Size = New System.Drawing.Size(115, 90)
        Me.btnManage.TabIndex = 9
        Me.btnManage.Tag = "btnColorSapphire"
        Me.btnManage.UseVisualStyleBackColor = True
        Me.btnManage.Visible = False
        '
        'btnEnd
        '
        Me.btnEnd.BackColor = System.Drawing.Color.Transparent
        Me.btnEnd.BackgroundImage = CType(resources.GetObject("btnEnd.BackgroundImage"), System.Drawing.Image)
        Me.btnEnd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEnd.FlatAppearance.BorderSize = 0
        Me.btnEnd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnd.Location = New System.Drawing.Point(239, 3)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(115, 90)
        Me.btnEnd.TabIndex = 75
        Me.btnEnd.Tag = "btnColorRed"
        Me.btnEnd.UseVisualStyleBackColor = False
        Me.btnEnd.Visible = False
        '
        'btnTables
        '
        Me.btnTables.BackColor = System.Drawing.Color.White
        Me.btnTables.BackgroundImage = CType(resources.GetObject("btnTables.BackgroundImage"), System.Drawing.Image)
        Me.btnTables.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTables.FlatAppearance.BorderSize = 0
        Me.btnTables.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTables.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTables.Location = New System.Drawing.Point(3, 3)
        Me.btnTables.Name = "btnTables"
        Me.btnTables.Size = New System.Drawing.Size(115, 90)
        Me.btnTables.TabIndex = 6
        Me.btnTables.Tag = "btnColorGreen"
        Me.btnTables.UseVisualStyleBackColor = False
        Me.btnTables.Visible = False
        '
        'btnOrder
        '
        Me.btnOrder.BackColor = System.Drawing.Color.Transparent
        Me.btnOrder.BackgroundImage = CType(resources.GetObject("btnOrder.BackgroundImage"), System.Drawing.Image)
        Me.btnOrder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOrder.FlatAppearance.BorderSize = 0
        Me.btnOrder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOrder.ForeColor = System.Drawing.Color.White
        Me.btnOrder.Location = New System.Drawing.Point(3, 3)
        Me.btnOrder.Name = "btnOrder"
        Me.btnOrder.Size = New System.Drawing.Size(115, 90)
        Me.btnOrder.TabIndex = 0
        Me.btnOrder.Tag = "btnColorGreen"
        Me.btnOrder.UseVisualStyleBackColor = False
        '
        'btnSaveOrder
        '
        Me.btnSaveOrder.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnSaveOrder.BackgroundImage = CType(resources.GetObject("btnSaveOrder.BackgroundImage"), System.Drawing.Image)
        Me.btnSaveOrder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSaveOrder.FlatAppearance.BorderSize = 0
        Me.btnSaveOrder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveOrder.ForeColor = System.Drawing.Color.White
        Me.btnSaveOrder.Location = New System.Drawing.Point(357, 3)
        Me.btnSaveOrder.Name = "btnSaveOrder"
        Me.btnSaveOrder.Size = New System.Drawing.Size(115, 90)
        Me.btnSaveOrder.TabIndex = 36
        Me.btnSaveOrder.Tag = "btnColorPink"
        Me.btnSaveOrder.UseVisualStyleBackColor = False
        Me.btnSaveOrder.Visible = False
        '
        'btnSavePrint
        '
        Me.btnSavePrint.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnSavePrint.BackgroundImage = My.Resources.save_order_print
        Me.btnSavePrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSavePrint.FlatAppearance.BorderSize = 0
        Me.btnSavePrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSavePrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSavePrint.ForeColor = System.Drawing.Color.White
        Me.btnSavePrint.Location = New System.Drawing.Point(357, 3)
        Me.btnSavePrint.Name = "btnSavePrint"
        Me.btnSavePrint.Size = New System.Drawing.Size(115, 90)
        Me.btnSavePrint.TabIndex = 77
        Me.btnSavePrint.Tag = "btnColorPink"
        Me.btnSavePrint.UseVisualStyleBackColor = False
        Me.btnSavePrint.Visible = False
        '
        'btnSendKit
        '
        Me.btnSendKit.BackgroundImage = My.Resources.send_kitchen_new
        Me.btnSendKit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSendKit.FlatAppearance.BorderSize = 0
        Me.btnSendKit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSendKit.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendKit.Location = New System.Drawing.Point(357, 3)
        Me.btnSendKit.Name = "btnSendKit"
        Me.btnSendKit.Size = New System.Drawing.Size(115, 90)
        Me.btnSendKit.TabIndex = 10
        Me.btnSendKit.Tag = "btnColorPink"
        Me.btnSendKit.UseVisualStyleBackColor = True
        Me.btnSendKit.Visible = False
        '
        'btnSendDT
        '
        Me.btnSendDT.BackColor = System.Drawing.Color.Transparent
        Me.btnSendDT.BackgroundImage = CType(resources.GetObject("btnSendDT.BackgroundImage"), System.Drawing.Image)
        Me.btnSendDT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSendDT.FlatAppearance.BorderSize = 0
        Me.btnSendDT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSendDT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendDT.Location = New System.Drawing.Point(357, 3)
        Me.btnSendDT.Name = "btnSendDT"
        Me.btnSendDT.Size = New System.Drawing.Size(115, 90)
        Me.btnSendDT.TabIndex = 76
        Me.btnSendDT.Tag = "btnColorPink"
        Me.btnSendDT.UseVisualStyleBackColor = False
        Me.btnSendDT.Visible = False
        '
        'btnSendForHere
        '
        Me.btnSendForHere.BackgroundImage = CType(resources.GetObject("btnSendForHere.BackgroundImage"), System.Drawing.Image)
        Me.btnSendForHere.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSendForHere.FlatAppearance.BorderSize = 0
        Me.btnSendForHere.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSendForHere.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendForHere.Location = New System.Drawing.Point(357, 3)
        Me.btnSendForHere.Name = "btnSendForHere"
        Me.btnSendForHere.Size = New System.Drawing.Size(115, 90)
        Me.btnSendForHere.TabIndex = 73
        Me.btnSendForHere.Tag = "btnColorPink"
        Me.btnSendForHere.UseVisualStyleBackColor = True
        Me.btnSendForHere.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlCPanel)
        Me.Controls.Add(Me.pnlPendingOrders)
        Me.Controls.Add(Me.pnlBarTabs)
        Me.Controls.Add(Me.PCCharge)
        Me.Controls.Add(Me.Button112)
        Me.Controls.Add(Me.lblLogged)
        Me.Controls.Add(Me.btnPendingOrder)
        Me.Controls.Add(Me.btnControlPanel)
        Me.Controls.Add(Me.btnSignOff)
        Me.Controls.Add(Me.btnTimeClock)
        Me.Controls.Add(Me.pnlCart)
        Me.Controls.Add(Me.pnlOrder)
        Me.Controls.Add(Me.pnlTickets)
        Me.Controls.Add(Me.pnlOrderType)
        Me.Controls.Add(Me.pnlCustomer)
        Me.Controls.Add(Me.pnlDelivery)
        Me.Controls.Add(Me.pnlDineIn)
        Me.Controls.Add(Me.pnlKitchen)
        Me.Controls.Add(Me.pnlDriveThruPending)
        Me.Controls.Add(Me.pnlDrivePending)
        Me.Controls.Add(Me.pnlTakeoutPending)
        Me.Controls.Add(Me.pnlDualDrive)
        Me.Controls.Add(Me.btnPendingDrive)
        Me.Controls.Add(Me.btnContinue)
        Me.Controls.Add(Me.btnCurrentOrder)
        Me.Controls.Add(Me.btnBarSelectTable)
        Me.Controls.Add(Me.btnManage)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.btnTables)
        Me.Controls.Add(Me.btnOrder)
        Me.Controls.Add(Me.btnSaveOrder)
        Me.Controls.Add(Me.btnSavePrint)
        Me.Controls.Add(Me.btnSendKit)
        Me.Controls.Add(Me.btnSendDT)
        Me.Controls.Add(Me.btnSendForHere)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ZaltaTia POS"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvCart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOrder.ResumeLayout(False)
        Me.pnlOrder.PerformLayout()
        Me.pnlOrderFuncs.ResumeLayout(False)
        Me.pnlTotal.ResumeLayout(False)
        Me.pnlTotal.PerformLayout()
        Me.pnlOrderFooter.ResumeLayout(False)
        Me.grpCustomer.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.pnlQS.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.pnlOptions.ResumeLayout(False)
        Me.pnlOptionBtns.ResumeLayout(False)
        Me.pnlMenu.ResumeLayout(False)
        Me.pnlCat.ResumeLayout(False)
        Me.pnlItems.ResumeLayout(False)
        Me.pnlSubItemPages.ResumeLayout(False)
        Me.pnlCart.ResumeLayout(False)
        Me.pnlItemBtns.ResumeLayout(False)
        Me.pnlSeats.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.pnlOrderType.ResumeLayout(False)
        Me.pnlNewOrderButtons.ResumeLayout(False)
        Me.pnlPendingOrders.ResumeLayout(False)
        Me.pnlPendingButtons.ResumeLayout(False)
        Me.FlowLayoutPanel14.ResumeLayout(False)
        Me.FlowLayoutPanel14.PerformLayout()
        Me.pnlCPanel.ResumeLayout(False)
        Me.pnlTransaction.ResumeLayout(False)
        Me.pnlTransaction.PerformLayout()
        CType(Me.dgvCredit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvTrans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlView.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.dgvVoid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTips.ResumeLayout(False)
        Me.pnlTipAmount.ResumeLayout(False)
        Me.pnlTipAmount.PerformLayout()
        Me.FlowLayoutPanel17.ResumeLayout(False)
        Me.FlowLayoutPanel17.PerformLayout()
        CType(Me.dgvUntipped, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCreditRefund.ResumeLayout(False)
        Me.pnlSwipe.ResumeLayout(False)
        Me.pnlManualBtn.ResumeLayout(False)
        Me.pnlPCCharge.ResumeLayout(False)
        Me.pnlPCCharge.PerformLayout()
        Me.pnlButtons.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.pnlCustomer.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.pnlPhone.ResumeLayout(False)
        Me.FlowLayoutPanel11.ResumeLayout(False)
        Me.FlowLayoutPanel11.PerformLayout()
        Me.pnlLastName.ResumeLayout(False)
        Me.pnlLastName.PerformLayout()
        Me.pnlCustInfo.ResumeLayout(False)
        Me.pnlCustInfo.PerformLayout()
        Me.pnlShow.ResumeLayout(False)
        Me.pnlAddressShow.ResumeLayout(False)
        Me.pnlBad.ResumeLayout(False)
        Me.pnlBad.PerformLayout()
        Me.pnlNewCustomer.ResumeLayout(False)
        Me.pnlNewCustomer.PerformLayout()
        Me.pnlTickets.ResumeLayout(False)
        Me.pnlTickets.PerformLayout()
        Me.pnlTicket4.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        CType(Me.dgvTicket4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPaid4.ResumeLayout(False)
        Me.pnlPicked4.ResumeLayout(False)
        Me.pnlTicket4Btns.ResumeLayout(False)
        Me.pnlTicket3.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        CType(Me.dgvTicket3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPaid3.ResumeLayout(False)
        Me.pnlPicked3.ResumeLayout(False)
        Me.pnlTicket3Btns.ResumeLayout(False)
        Me.pnlTicket2.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        CType(Me.dgvTicket2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPaid2.ResumeLayout(False)
        Me.pnlPicked2.ResumeLayout(False)
        Me.pnlTicket2Btns.ResumeLayout(False)
        Me.pnlTicket1.ResumeLayout(False)
        Me.pnlArrows.ResumeLayout(False)
        CType(Me.dgvTicket1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPaid1.ResumeLayout(False)
        Me.pnlPicked1.ResumeLayout(False)
        Me.pnlBigTicketBtns.ResumeLayout(False)
        Me.pnlBarTabs.ResumeLayout(False)
        Me.pnlBarTabs.PerformLayout()
        CType(Me.dgvTabs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDineIn.ResumeLayout(False)
        CType(Me.dgvDineIn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvTakeout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTakeoutPending.ResumeLayout(False)
        Me.pnlKitchen.ResumeLayout(False)
        CType(Me.dgvKitchenOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvKitchen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDelivery.ResumeLayout(False)
        Me.pnlDeliveryOut.ResumeLayout(False)
        CType(Me.dgvOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDeliveryPending.ResumeLayout(False)
        CType(Me.dgvDelivery, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCGift, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDualDrive.ResumeLayout(False)
        Me.pnlDrivePending.ResumeLayout(False)
        CType(Me.dgvDrive, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDriveThruPending.ResumeLayout(False)
        CType(Me.dgvDriveThruPendingOrder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDriveThruPending, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCCharge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRefund.ResumeLayout(False)
        Me.pnlRefund.PerformLayout()
        Me.FlowLayoutPanel5.ResumeLayout(False)
        Me.FlowLayoutPanel5.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
