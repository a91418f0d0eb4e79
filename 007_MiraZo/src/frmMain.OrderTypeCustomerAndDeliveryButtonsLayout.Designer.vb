Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart13()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.btnBatch.BackgroundImage = CType(resources.GetObject("btnBatch.BackgroundImage"), System.Drawing.Image)
        Me.btnBatch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBatch.FlatAppearance.BorderSize = 0
        Me.btnBatch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBatch.Location = New System.Drawing.Point(118, 93)
        Me.btnBatch.Name = "btnBatch"
        Me.btnBatch.Size = New System.Drawing.Size(115, 90)
        Me.btnBatch.TabIndex = 12
        Me.btnBatch.Tag = "btnColorGray"
        Me.btnBatch.UseVisualStyleBackColor = False
        '
        'btnTransfer
        '
        Me.btnTransfer.BackColor = System.Drawing.Color.White
        Me.btnTransfer.BackgroundImage = CType(resources.GetObject("btnTransfer.BackgroundImage"), System.Drawing.Image)
        Me.btnTransfer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTransfer.FlatAppearance.BorderSize = 0
        Me.btnTransfer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTransfer.Location = New System.Drawing.Point(236, 93)
        Me.btnTransfer.Name = "btnTransfer"
        Me.btnTransfer.Size = New System.Drawing.Size(115, 90)
        Me.btnTransfer.TabIndex = 15
        Me.btnTransfer.Tag = "btnColorGray"
        Me.btnTransfer.UseVisualStyleBackColor = False
        '
        'btnOffline
        '
        Me.btnOffline.BackColor = System.Drawing.Color.White
        Me.btnOffline.BackgroundImage = CType(resources.GetObject("btnOffline.BackgroundImage"), System.Drawing.Image)
        Me.btnOffline.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOffline.FlatAppearance.BorderSize = 0
        Me.btnOffline.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOffline.Location = New System.Drawing.Point(118, 279)
        Me.btnOffline.Name = "btnOffline"
        Me.btnOffline.Size = New System.Drawing.Size(115, 90)
        Me.btnOffline.TabIndex = 26
        Me.btnOffline.Tag = "btnColorGray"
        Me.btnOffline.UseVisualStyleBackColor = False
        '
        'btnDineIn
        '
        Me.btnDineIn.BackColor = System.Drawing.Color.DarkGreen
        Me.btnDineIn.BackgroundImage = CType(resources.GetObject("btnDineIn.BackgroundImage"), System.Drawing.Image)
        Me.btnDineIn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDineIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDineIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDineIn.ForeColor = System.Drawing.Color.White
        Me.btnDineIn.Location = New System.Drawing.Point(1, 1)
        Me.btnDineIn.Margin = New System.Windows.Forms.Padding(1)
        Me.btnDineIn.Name = "btnDineIn"
        Me.btnDineIn.Size = New System.Drawing.Size(115, 90)
        Me.btnDineIn.TabIndex = 1
        Me.btnDineIn.Tag = "btnColorGreen"
        Me.btnDineIn.UseVisualStyleBackColor = False
        Me.btnDineIn.Visible = False
        '
        'btnTakeout
        '
        Me.btnTakeout.BackColor = System.Drawing.Color.DarkGreen
        Me.btnTakeout.BackgroundImage = CType(resources.GetObject("btnTakeout.BackgroundImage"), System.Drawing.Image)
        Me.btnTakeout.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTakeout.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTakeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTakeout.ForeColor = System.Drawing.Color.White
        Me.btnTakeout.Location = New System.Drawing.Point(118, 1)
        Me.btnTakeout.Margin = New System.Windows.Forms.Padding(1)
        Me.btnTakeout.Name = "btnTakeout"
        Me.btnTakeout.Size = New System.Drawing.Size(115, 90)
        Me.btnTakeout.TabIndex = 2
        Me.btnTakeout.Tag = "btnColorGreen"
        Me.btnTakeout.UseVisualStyleBackColor = False
        Me.btnTakeout.Visible = False
        '
        'btnDelivery
        '
        Me.btnDelivery.BackColor = System.Drawing.Color.DarkGreen
        Me.btnDelivery.BackgroundImage = CType(resources.GetObject("btnDelivery.BackgroundImage"), System.Drawing.Image)
        Me.btnDelivery.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelivery.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelivery.ForeColor = System.Drawing.Color.White
        Me.btnDelivery.Location = New System.Drawing.Point(235, 1)
        Me.btnDelivery.Margin = New System.Windows.Forms.Padding(1)
        Me.btnDelivery.Name = "btnDelivery"
        Me.btnDelivery.Size = New System.Drawing.Size(115, 90)
        Me.btnDelivery.TabIndex = 3
        Me.btnDelivery.Tag = "btnColorGreen"
        Me.btnDelivery.UseVisualStyleBackColor = False
        Me.btnDelivery.Visible = False
        '
        'btnBarTab
        '
        Me.btnBarTab.BackColor = System.Drawing.Color.DarkGreen
        Me.btnBarTab.BackgroundImage = CType(resources.GetObject("btnBarTab.BackgroundImage"), System.Drawing.Image)
        Me.btnBarTab.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBarTab.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBarTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBarTab.ForeColor = System.Drawing.Color.White
        Me.btnBarTab.Location = New System.Drawing.Point(352, 1)
        Me.btnBarTab.Margin = New System.Windows.Forms.Padding(1)
        Me.btnBarTab.Name = "btnBarTab"
        Me.btnBarTab.Size = New System.Drawing.Size(115, 90)
        Me.btnBarTab.TabIndex = 4
        Me.btnBarTab.Tag = "btnColorGreen"
        Me.btnBarTab.UseVisualStyleBackColor = False
        Me.btnBarTab.Visible = False
        '
        'btnForHere
        '
        Me.btnForHere.BackColor = System.Drawing.Color.DarkGreen
        Me.btnForHere.BackgroundImage = CType(resources.GetObject("btnForHere.BackgroundImage"), System.Drawing.Image)
        Me.btnForHere.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnForHere.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnForHere.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnForHere.ForeColor = System.Drawing.Color.White
        Me.btnForHere.Location = New System.Drawing.Point(469, 1)
        Me.btnForHere.Margin = New System.Windows.Forms.Padding(1)
        Me.btnForHere.Name = "btnForHere"
        Me.btnForHere.Size = New System.Drawing.Size(115, 90)
        Me.btnForHere.TabIndex = 5
        Me.btnForHere.Tag = "btnColorGreen"
        Me.btnForHere.UseVisualStyleBackColor = False
        Me.btnForHere.Visible = False
        '
        'btnToGo
        '
        Me.btnToGo.BackColor = System.Drawing.Color.DarkGreen
        Me.btnToGo.BackgroundImage = CType(resources.GetObject("btnToGo.BackgroundImage"), System.Drawing.Image)
        Me.btnToGo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnToGo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnToGo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnToGo.ForeColor = System.Drawing.Color.White
        Me.btnToGo.Location = New System.Drawing.Point(586, 1)
        Me.btnToGo.Margin = New System.Windows.Forms.Padding(1)
        Me.btnToGo.Name = "btnToGo"
        Me.btnToGo.Size = New System.Drawing.Size(115, 90)
        Me.btnToGo.TabIndex = 6
        Me.btnToGo.Tag = "btnColorGreen"
        Me.btnToGo.UseVisualStyleBackColor = False
        Me.btnToGo.Visible = False
        '
        'btnDefault2
        '
        Me.btnDefault2.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnDefault2.BackgroundImage = CType(resources.GetObject("btnDefault2.BackgroundImage"), System.Drawing.Image)
        Me.btnDefault2.FlatAppearance.BorderSize = 0
        Me.btnDefault2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDefault2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDefault2.ForeColor = System.Drawing.Color.White
        Me.btnDefault2.Location = New System.Drawing.Point(189, 443)
        Me.btnDefault2.Name = "btnDefault2"
        Me.btnDefault2.Size = New System.Drawing.Size(122, 66)
        Me.btnDefault2.TabIndex = 48
        Me.btnDefault2.Tag = "btnColorGreen"
        Me.btnDefault2.Text = "Use Default Customer"
        Me.btnDefault2.UseVisualStyleBackColor = False
        Me.btnDefault2.Visible = False
        '
        'btnDefault
        '
        Me.btnDefault.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnDefault.BackgroundImage = CType(resources.GetObject("btnDefault.BackgroundImage"), System.Drawing.Image)
        Me.btnDefault.FlatAppearance.BorderSize = 0
        Me.btnDefault.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDefault.ForeColor = System.Drawing.Color.White
        Me.btnDefault.Location = New System.Drawing.Point(22, 442)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(122, 66)
        Me.btnDefault.TabIndex = 47
        Me.btnDefault.Tag = "btnColorGreen"
        Me.btnDefault.Text = "Use Default Customer"
        Me.btnDefault.UseVisualStyleBackColor = False
        Me.btnDefault.Visible = False
        '
        'Button137
        '
        Me.Button137.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button137.BackgroundImage = CType(resources.GetObject("Button137.BackgroundImage"), System.Drawing.Image)
        Me.Button137.FlatAppearance.BorderSize = 0
        Me.Button137.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button137.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button137.ForeColor = System.Drawing.Color.White
        Me.Button137.Location = New System.Drawing.Point(189, 375)
        Me.Button137.Name = "Button137"
        Me.Button137.Size = New System.Drawing.Size(122, 66)
        Me.Button137.TabIndex = 42
        Me.Button137.Tag = "btnColorGreen"
        Me.Button137.Text = "Search By Last Name or ID"
        Me.Button137.UseVisualStyleBackColor = False
        '
        'Button138
        '
        Me.Button138.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button138.BackgroundImage = CType(resources.GetObject("Button138.BackgroundImage"), System.Drawing.Image)
        Me.Button138.FlatAppearance.BorderSize = 0
        Me.Button138.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button138.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button138.ForeColor = System.Drawing.Color.White
        Me.Button138.Location = New System.Drawing.Point(22, 374)
        Me.Button138.Name = "Button138"
        Me.Button138.Size = New System.Drawing.Size(122, 66)
        Me.Button138.TabIndex = 41
        Me.Button138.Tag = "btnColorGreen"
        Me.Button138.Text = "Search By Phone #"
        Me.Button138.UseVisualStyleBackColor = False
        '
        'btnNewCustomer
        '
        Me.btnNewCustomer.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnNewCustomer.BackgroundImage = CType(resources.GetObject("btnNewCustomer.BackgroundImage"), System.Drawing.Image)
        Me.btnNewCustomer.FlatAppearance.BorderSize = 0
        Me.btnNewCustomer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewCustomer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewCustomer.ForeColor = System.Drawing.Color.White
        Me.btnNewCustomer.Location = New System.Drawing.Point(189, 512)
        Me.btnNewCustomer.Name = "btnNewCustomer"
        Me.btnNewCustomer.Size = New System.Drawing.Size(122, 66)
        Me.btnNewCustomer.TabIndex = 40
        Me.btnNewCustomer.Tag = "btnColorGreen"
        Me.btnNewCustomer.Text = "New Customer"
        Me.btnNewCustomer.UseVisualStyleBackColor = False
        '
        'Button124
        '
        Me.Button124.BackColor = System.Drawing.Color.Black
        Me.Button124.BackgroundImage = CType(resources.GetObject("Button124.BackgroundImage"), System.Drawing.Image)
        Me.Button124.FlatAppearance.BorderSize = 0
        Me.Button124.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button124.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button124.ForeColor = System.Drawing.Color.Black
        Me.Button124.Location = New System.Drawing.Point(3, 90)
        Me.Button124.Name = "Button124"
        Me.Button124.Size = New System.Drawing.Size(54, 39)
        Me.Button124.TabIndex = 0
        Me.Button124.Tag = "btnColorGreen"
        Me.Button124.Text = "1"
        Me.Button124.UseVisualStyleBackColor = False
        '
        'Button125
        '
        Me.Button125.BackColor = System.Drawing.Color.Black
        Me.Button125.BackgroundImage = CType(resources.GetObject("Button125.BackgroundImage"), System.Drawing.Image)
        Me.Button125.FlatAppearance.BorderSize = 0
        Me.Button125.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button125.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button125.ForeColor = System.Drawing.Color.Black
        Me.Button125.Location = New System.Drawing.Point(63, 90)
        Me.Button125.Name = "Button125"
        Me.Button125.Size = New System.Drawing.Size(54, 39)
        Me.Button125.TabIndex = 1
        Me.Button125.Tag = "btnColorGreen"
        Me.Button125.Text = "2"
        Me.Button125.UseVisualStyleBackColor = False
        '
        'Button126
        '
        Me.Button126.BackColor = System.Drawing.Color.Black
        Me.Button126.BackgroundImage = CType(resources.GetObject("Button126.BackgroundImage"), System.Drawing.Image)
        Me.Button126.FlatAppearance.BorderSize = 0
        Me.Button126.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button126.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button126.ForeColor = System.Drawing.Color.Black
        Me.Button126.Location = New System.Drawing.Point(123, 90)
        Me.Button126.Name = "Button126"
        Me.Button126.Size = New System.Drawing.Size(54, 39)
        Me.Button126.TabIndex = 2
        Me.Button126.Tag = "btnColorGreen"
        Me.Button126.Text = "3"
        Me.Button126.UseVisualStyleBackColor = False
        '
        'Button127
        '
        Me.Button127.BackColor = System.Drawing.Color.Black
        Me.Button127.BackgroundImage = CType(resources.GetObject("Button127.BackgroundImage"), System.Drawing.Image)
        Me.Button127.FlatAppearance.BorderSize = 0
        Me.Button127.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button127.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button127.ForeColor = System.Drawing.Color.Black
        Me.Button127.Location = New System.Drawing.Point(3, 135)
        Me.Button127.Name = "Button127"
        Me.Button127.Size = New System.Drawing.Size(54, 39)
        Me.Button127.TabIndex = 3
        Me.Button127.Tag = "btnColorGreen"
        Me.Button127.Text = "4"
        Me.Button127.UseVisualStyleBackColor = False
        '
        'Button128
        '
        Me.Button128.BackColor = System.Drawing.Color.Black
        Me.Button128.BackgroundImage = CType(resources.GetObject("Button128.BackgroundImage"), System.Drawing.Image)
        Me.Button128.FlatAppearance.BorderSize = 0
        Me.Button128.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button128.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button128.ForeColor = System.Drawing.Color.Black
        Me.Button128.Location = New System.Drawing.Point(63, 135)
        Me.Button128.Name = "Button128"
        Me.Button128.Size = New System.Drawing.Size(54, 39)
        Me.Button128.TabIndex = 4
        Me.Button128.Tag = "btnColorGreen"
        Me.Button128.Text = "5"
        Me.Button128.UseVisualStyleBackColor = False
        '
        'Button129
        '
        Me.Button129.BackColor = System.Drawing.Color.Black
        Me.Button129.BackgroundImage = CType(resources.GetObject("Button129.BackgroundImage"), System.Drawing.Image)
        Me.Button129.FlatAppearance.BorderSize = 0
        Me.Button129.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button129.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button129.ForeColor = System.Drawing.Color.Black
        Me.Button129.Location = New System.Drawing.Point(123, 135)
        Me.Button129.Name = "Button129"
        Me.Button129.Size = New System.Drawing.Size(54, 39)
        Me.Button129.TabIndex = 5
        Me.Button129.Tag = "btnColorGreen"
        Me.Button129.Text = "6"
        Me.Button129.UseVisualStyleBackColor = False
        '
        'Button130
        '
        Me.Button130.BackColor = System.Drawing.Color.Black
        Me.Button130.BackgroundImage = CType(resources.GetObject("Button130.BackgroundImage"), System.Drawing.Image)
        Me.Button130.FlatAppearance.BorderSize = 0
        Me.Button130.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button130.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button130.ForeColor = System.Drawing.Color.Black
        Me.Button130.Location = New System.Drawing.Point(3, 180)
        Me.Button130.Name = "Button130"
        Me.Button130.Size = New System.Drawing.Size(54, 39)
        Me.Button130.TabIndex = 6
        Me.Button130.Tag = "btnColorGreen"
        Me.Button130.Text = "7"
        Me.Button130.UseVisualStyleBackColor = False
        '
        'Button131
        '
        Me.Button131.BackColor = System.Drawing.Color.Black
        Me.Button131.BackgroundImage = CType(resources.GetObject("Button131.BackgroundImage"), System.Drawing.Image)
        Me.Button131.FlatAppearance.BorderSize = 0
        Me.Button131.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button131.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button131.ForeColor = System.Drawing.Color.Black
        Me.Button131.Location = New System.Drawing.Point(63, 180)
        Me.Button131.Name = "Button131"
        Me.Button131.Size = New System.Drawing.Size(54, 39)
        Me.Button131.TabIndex = 7
        Me.Button131.Tag = "btnColorGreen"
        Me.Button131.Text = "8"
        Me.Button131.UseVisualStyleBackColor = False
        '
        'Button132
        '
        Me.Button132.BackColor = System.Drawing.Color.Black
        Me.Button132.BackgroundImage = CType(resources.GetObject("Button132.BackgroundImage"), System.Drawing.Image)
        Me.Button132.FlatAppearance.BorderSize = 0
        Me.Button132.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button132.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button132.ForeColor = System.Drawing.Color.Black
        Me.Button132.Location = New System.Drawing.Point(123, 180)
        Me.Button132.Name = "Button132"
        Me.Button132.Size = New System.Drawing.Size(54, 39)
        Me.Button132.TabIndex = 8
        Me.Button132.Tag = "btnColorGreen"
        Me.Button132.Text = "9"
        Me.Button132.UseVisualStyleBackColor = False
        '
        'Button133
        '
        Me.Button133.BackColor = System.Drawing.Color.DarkRed
        Me.Button133.BackgroundImage = CType(resources.GetObject("Button133.BackgroundImage"), System.Drawing.Image)
        Me.Button133.FlatAppearance.BorderSize = 0
        Me.Button133.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button133.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button133.ForeColor = System.Drawing.Color.Black
        Me.Button133.Location = New System.Drawing.Point(3, 225)
        Me.Button133.Name = "Button133"
        Me.Button133.Size = New System.Drawing.Size(54, 39)
        Me.Button133.TabIndex = 22
        Me.Button133.Tag = "btnColorGreen"
        Me.Button133.Text = "<"
        Me.Button133.UseVisualStyleBackColor = False
        '
        'Button134
        '
        Me.Button134.BackColor = System.Drawing.Color.Black
        Me.Button134.BackgroundImage = CType(resources.GetObject("Button134.BackgroundImage"), System.Drawing.Image)
        Me.Button134.FlatAppearance.BorderSize = 0
        Me.Button134.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button134.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button134.ForeColor = System.Drawing.Color.Black
        Me.Button134.Location = New System.Drawing.Point(63, 225)
        Me.Button134.Name = "Button134"
        Me.Button134.Size = New System.Drawing.Size(54, 39)
        Me.Button134.TabIndex = 10
        Me.Button134.Tag = "btnColorGreen"
        Me.Button134.Text = "0"
        Me.Button134.UseVisualStyleBackColor = False
        '
        'Button135
        '
        Me.Button135.BackColor = System.Drawing.Color.DarkRed
        Me.Button135.BackgroundImage = CType(resources.GetObject("Button135.BackgroundImage"), System.Drawing.Image)
        Me.Button135.FlatAppearance.BorderSize = 0
        Me.Button135.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button135.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button135.ForeColor = System.Drawing.Color.Black
        Me.Button135.Location = New System.Drawing.Point(123, 225)
        Me.Button135.Name = "Button135"
        Me.Button135.Size = New System.Drawing.Size(54, 39)
        Me.Button135.TabIndex = 9
        Me.Button135.Tag = "btnColorGreen"
        Me.Button135.Text = "Clear"
        Me.Button135.UseVisualStyleBackColor = False
        '
        'btnSearchPhone
        '
        Me.btnSearchPhone.BackColor = System.Drawing.Color.White
        Me.btnSearchPhone.BackgroundImage = CType(resources.GetObject("btnSearchPhone.BackgroundImage"), System.Drawing.Image)
        Me.btnSearchPhone.FlatAppearance.BorderSize = 0
        Me.btnSearchPhone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearchPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearchPhone.ForeColor = System.Drawing.Color.Black
        Me.btnSearchPhone.Location = New System.Drawing.Point(186, 165)
        Me.btnSearchPhone.Name = "btnSearchPhone"
        Me.btnSearchPhone.Size = New System.Drawing.Size(100, 175)
        Me.btnSearchPhone.TabIndex = 13
        Me.btnSearchPhone.Tag = "btnColorGreen"
        Me.btnSearchPhone.Text = "Search Phone Number"
        Me.btnSearchPhone.UseVisualStyleBackColor = False
        '
        'Button140
        '
        Me.Button140.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button140.BackgroundImage = CType(resources.GetObject("Button140.BackgroundImage"), System.Drawing.Image)
        Me.Button140.FlatAppearance.BorderSize = 0
        Me.Button140.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button140.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button140.ForeColor = System.Drawing.Color.White
        Me.Button140.Location = New System.Drawing.Point(41, 168)
        Me.Button140.Name = "Button140"
        Me.Button140.Size = New System.Drawing.Size(200, 101)
        Me.Button140.TabIndex = 28
        Me.Button140.Tag = "btnColorGreen"
        Me.Button140.Text = "Search"
        Me.Button140.UseVisualStyleBackColor = False
        '
        'Button100
        '
        Me.Button100.BackColor = System.Drawing.Color.White
        Me.Button100.BackgroundImage = CType(resources.GetObject("Button100.BackgroundImage"), System.Drawing.Image)
        Me.Button100.FlatAppearance.BorderSize = 0
        Me.Button100.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button100.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button100.ForeColor = System.Drawing.Color.White
        Me.Button100.Location = New System.Drawing.Point(371, 454)
        Me.Button100.Name = "Button100"
        Me.Button100.Size = New System.Drawing.Size(122, 66)
        Me.Button100.TabIndex = 51
        Me.Button100.Tag = "btnColorSapphire"
        Me.Button100.Text = "Map It"
        Me.Button100.UseVisualStyleBackColor = False
        '
        'Button153
        '
        Me.Button153.BackColor = System.Drawing.Color.White
        Me.Button153.BackgroundImage = CType(resources.GetObject("Button153.BackgroundImage"), System.Drawing.Image)
        Me.Button153.FlatAppearance.BorderSize = 0
        Me.Button153.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button153.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button153.ForeColor = System.Drawing.Color.White
        Me.Button153.Location = New System.Drawing.Point(176, 454)
        Me.Button153.Name = "Button153"
        Me.Button153.Size = New System.Drawing.Size(122, 66)
        Me.Button153.TabIndex = 48
        Me.Button153.Tag = "btnColorGreen"
        Me.Button153.Text = "Save As New Address"
        Me.Button153.UseVisualStyleBackColor = False
        '
        'btnDiffAdd
        '
        Me.btnDiffAdd.BackColor = System.Drawing.Color.White
        Me.btnDiffAdd.BackgroundImage = CType(resources.GetObject("btnDiffAdd.BackgroundImage"), System.Drawing.Image)
        Me.btnDiffAdd.FlatAppearance.BorderSize = 0
        Me.btnDiffAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDiffAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDiffAdd.ForeColor = System.Drawing.Color.White
        Me.btnDiffAdd.Location = New System.Drawing.Point(48, 454)
        Me.btnDiffAdd.Name = "btnDiffAdd"
        Me.btnDiffAdd.Size = New System.Drawing.Size(122, 66)
        Me.btnDiffAdd.TabIndex = 47
        Me.btnDiffAdd.Tag = "btnColorGreen"
        Me.btnDiffAdd.Text = "Use Different Address"
        Me.btnDiffAdd.UseVisualStyleBackColor = False
        '
        'Button146
        '
        Me.Button146.BackColor = System.Drawing.Color.White
        Me.Button146.BackgroundImage = CType(resources.GetObject("Button146.BackgroundImage"), System.Drawing.Image)
        Me.Button146.FlatAppearance.BorderSize = 0
        Me.Button146.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button146.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button146.ForeColor = System.Drawing.Color.White
        Me.Button146.Location = New System.Drawing.Point(495, 454)
        Me.Button146.Name = "Button146"
        Me.Button146.Size = New System.Drawing.Size(122, 66)
        Me.Button146.TabIndex = 22
        Me.Button146.Tag = "btnColorGreen"
        Me.Button146.Text = "Use This Information"
        Me.Button146.UseVisualStyleBackColor = False
        '
        'Button141
        '
        Me.Button141.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button141.BackgroundImage = CType(resources.GetObject("Button141.BackgroundImage"), System.Drawing.Image)
        Me.Button141.FlatAppearance.BorderSize = 0
        Me.Button141.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button141.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button141.ForeColor = System.Drawing.Color.White
        Me.Button141.Location = New System.Drawing.Point(340, 500)
        Me.Button141.Name = "Button141"
        Me.Button141.Size = New System.Drawing.Size(51, 51)
        Me.Button141.TabIndex = 23
        Me.Button141.Tag = "btnDown"
        Me.Button141.UseVisualStyleBackColor = False
        '
        'Button142
        '
        Me.Button142.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button142.BackgroundImage = CType(resources.GetObject("Button142.BackgroundImage"), System.Drawing.Image)
        Me.Button142.FlatAppearance.BorderSize = 0
        Me.Button142.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button142.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button142.ForeColor = System.Drawing.Color.White
        Me.Button142.Location = New System.Drawing.Point(283, 500)
        Me.Button142.Name = "Button142"
        Me.Button142.Size = New System.Drawing.Size(51, 51)
        Me.Button142.TabIndex = 24
        Me.Button142.Tag = "btnUp"
        Me.Button142.UseVisualStyleBackColor = False
        '
        'Button147
        '
        Me.Button147.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button147.BackgroundImage = CType(resources.GetObject("Button147.BackgroundImage"), System.Drawing.Image)
        Me.Button147.FlatAppearance.BorderSize = 0
        Me.Button147.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button147.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button147.ForeColor = System.Drawing.Color.White
        Me.Button147.Location = New System.Drawing.Point(538, 485)
        Me.Button147.Name = "Button147"
        Me.Button147.Size = New System.Drawing.Size(122, 66)
        Me.Button147.TabIndex = 28
        Me.Button147.Tag = "btnColorGreen"
        Me.Button147.Text = "Add Address"
        Me.Button147.UseVisualStyleBackColor = False
        '
        'Button148
        '
        Me.Button148.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button148.BackgroundImage = CType(resources.GetObject("Button148.BackgroundImage"), System.Drawing.Image)
        Me.Button148.FlatAppearance.BorderSize = 0
        Me.Button148.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button148.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button148.ForeColor = System.Drawing.Color.White
        Me.Button148.Location = New System.Drawing.Point(330, 406)
        Me.Button148.Name = "Button148"
        Me.Button148.Size = New System.Drawing.Size(51, 51)
        Me.Button148.TabIndex = 23
        Me.Button148.Tag = "btnDown"
        Me.Button148.UseVisualStyleBackColor = False
        '
        'Button149
        '
        Me.Button149.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button149.BackgroundImage = CType(resources.GetObject("Button149.BackgroundImage"), System.Drawing.Image)
        Me.Button149.FlatAppearance.BorderSize = 0
        Me.Button149.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button149.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button149.ForeColor = System.Drawing.Color.White
        Me.Button149.Location = New System.Drawing.Point(273, 406)
        Me.Button149.Name = "Button149"
        Me.Button149.Size = New System.Drawing.Size(51, 51)
        Me.Button149.TabIndex = 24
        Me.Button149.Tag = "btnUp"
        Me.Button149.UseVisualStyleBackColor = False
        '
        'Button150
        '
        Me.Button150.BackColor = System.Drawing.Color.White
        Me.Button150.BackgroundImage = CType(resources.GetObject("Button150.BackgroundImage"), System.Drawing.Image)
        Me.Button150.FlatAppearance.BorderSize = 0
        Me.Button150.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button150.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button150.ForeColor = System.Drawing.Color.White
        Me.Button150.Location = New System.Drawing.Point(186, 198)
        Me.Button150.Name = "Button150"
        Me.Button150.Size = New System.Drawing.Size(122, 66)
        Me.Button150.TabIndex = 32
        Me.Button150.Tag = "btnColorSapphire"
        Me.Button150.Text = "Switch To Takeout"
        Me.Button150.UseVisualStyleBackColor = False
        '
        'Button151
        '
        Me.Button151.BackColor = System.Drawing.Color.White
        Me.Button151.BackgroundImage = CType(resources.GetObject("Button151.BackgroundImage"), System.Drawing.Image)
        Me.Button151.FlatAppearance.BorderSize = 0
        Me.Button151.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button151.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button151.ForeColor = System.Drawing.Color.White
        Me.Button151.Location = New System.Drawing.Point(27, 199)
        Me.Button151.Name = "Button151"
        Me.Button151.Size = New System.Drawing.Size(122, 66)
        Me.Button151.TabIndex = 31
        Me.Button151.Tag = "btnColorRed"
        Me.Button151.Text = "Use Address Anyway"
        Me.Button151.UseVisualStyleBackColor = False
        '
        'Button152
        '
        Me.Button152.BackColor = System.Drawing.Color.White
        Me.Button152.BackgroundImage = CType(resources.GetObject("Button152.BackgroundImage"), System.Drawing.Image)
        Me.Button152.FlatAppearance.BorderSize = 0
        Me.Button152.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button152.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button152.ForeColor = System.Drawing.Color.White
        Me.Button152.Location = New System.Drawing.Point(346, 199)
        Me.Button152.Name = "Button152"
        Me.Button152.Size = New System.Drawing.Size(122, 66)
        Me.Button152.TabIndex = 24
        Me.Button152.Tag = "btnColorOrange"
        Me.Button152.Text = "Choose Another Address"
        Me.Button152.UseVisualStyleBackColor = False
        '
        'Button75
        '
        Me.Button75.BackColor = System.Drawing.Color.White
        Me.Button75.BackgroundImage = CType(resources.GetObject("Button75.BackgroundImage"), System.Drawing.Image)
        Me.Button75.FlatAppearance.BorderSize = 0
        Me.Button75.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button75.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button75.ForeColor = System.Drawing.Color.White
        Me.Button75.Location = New System.Drawing.Point(284, 485)
        Me.Button75.Name = "Button75"
        Me.Button75.Size = New System.Drawing.Size(122, 66)
        Me.Button75.TabIndex = 65
        Me.Button75.Tag = "btnColorSapphire"
        Me.Button75.Text = "Map It"
        Me.Button75.UseVisualStyleBackColor = False
        '
        'btnCallerID
        '
        Me.btnCallerID.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnCallerID.BackgroundImage = CType(resources.GetObject("btnCallerID.BackgroundImage"), System.Drawing.Image)
        Me.btnCallerID.FlatAppearance.BorderSize = 0
        Me.btnCallerID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCallerID.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCallerID.ForeColor = System.Drawing.Color.White
        Me.btnCallerID.Location = New System.Drawing.Point(50, 486)
        Me.btnCallerID.Name = "btnCallerID"
        Me.btnCallerID.Size = New System.Drawing.Size(122, 66)
        Me.btnCallerID.TabIndex = 64
        Me.btnCallerID.Tag = "btnColorGreen"
        Me.btnCallerID.Text = "Caller ID"
        Me.btnCallerID.UseVisualStyleBackColor = False
        Me.btnCallerID.Visible = False
        '
        'Button143
        '
        Me.Button143.BackColor = System.Drawing.Color.White
        Me.Button143.BackgroundImage = CType(resources.GetObject("Button143.BackgroundImage"), System.Drawing.Image)
        Me.Button143.FlatAppearance.BorderSize = 0
        Me.Button143.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button143.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button143.ForeColor = System.Drawing.Color.White
        Me.Button143.Location = New System.Drawing.Point(412, 485)
        Me.Button143.Name = "Button143"
        Me.Button143.Size = New System.Drawing.Size(122, 66)
        Me.Button143.TabIndex = 47
        Me.Button143.Tag = "btnColorRed"
        Me.Button143.Text = "Clear Form"
        Me.Button143.UseVisualStyleBackColor = False
        '
        'Button145
        '
        Me.Button145.BackColor = System.Drawing.Color.White
        Me.Button145.BackgroundImage = CType(resources.GetObject("Button145.BackgroundImage"), System.Drawing.Image)
        Me.Button145.FlatAppearance.BorderSize = 0
        Me.Button145.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button145.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button145.ForeColor = System.Drawing.Color.White
        Me.Button145.Location = New System.Drawing.Point(540, 486)
        Me.Button145.Name = "Button145"
        Me.Button145.Size = New System.Drawing.Size(122, 66)
        Me.Button145.TabIndex = 22
        Me.Button145.Tag = "btnColorGreen"
        Me.Button145.Text = "Add Customer"
        Me.Button145.UseVisualStyleBackColor = False
        '
        'btnChange
        '
        Me.btnChange.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnChange.BackgroundImage = CType(resources.GetObject("btnChange.BackgroundImage"), System.Drawing.Image)
        Me.btnChange.FlatAppearance.BorderSize = 0
        Me.btnChange.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChange.ForeColor = System.Drawing.Color.White
        Me.btnChange.Location = New System.Drawing.Point(22, 511)
        Me.btnChange.Name = "btnChange"
        Me.btnChange.Size = New System.Drawing.Size(122, 66)
        Me.btnChange.TabIndex = 50
        Me.btnChange.Tag = "btnColorGreen"
        Me.btnChange.Text = "Use Default Customer"
        Me.btnChange.UseVisualStyleBackColor = False
        Me.btnChange.Visible = False
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.White
        Me.Button15.BackgroundImage = CType(resources.GetObject("Button15.BackgroundImage"), System.Drawing.Image)
        Me.Button15.FlatAppearance.BorderSize = 0
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.ForeColor = System.Drawing.Color.White
        Me.Button15.Location = New System.Drawing.Point(22, 512)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(122, 66)
        Me.Button15.TabIndex = 49
        Me.Button15.Tag = "btnColorRed"
        Me.Button15.Text = "Cancel"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'btnOutDeliveryOrders
        '
        Me.btnOutDeliveryOrders.BackColor = System.Drawing.Color.DarkGreen
        Me.btnOutDeliveryOrders.BackgroundImage = CType(resources.GetObject("btnOutDeliveryOrders.BackgroundImage"), System.Drawing.Image)
        Me.btnOutDeliveryOrders.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOutDeliveryOrders.FlatAppearance.BorderSize = 0
        Me.btnOutDeliveryOrders.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOutDeliveryOrders.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOutDeliveryOrders.ForeColor = System.Drawing.Color.White
        Me.btnOutDeliveryOrders.Location = New System.Drawing.Point(118, 0)
        Me.btnOutDeliveryOrders.Name = "btnOutDeliveryOrders"
        Me.btnOutDeliveryOrders.Size = New System.Drawing.Size(115, 90)
        Me.btnOutDeliveryOrders.TabIndex = 33
        Me.btnOutDeliveryOrders.Tag = "btnColorGreen"
        Me.btnOutDeliveryOrders.Text = "Out Delivery Orders"
        Me.btnOutDeliveryOrders.UseVisualStyleBackColor = False
        '
        'btnPendingDeliveryOrders
        '
        Me.btnPendingDeliveryOrders.BackColor = System.Drawing.Color.DarkGreen
        Me.btnPendingDeliveryOrders.BackgroundImage = CType(resources.GetObject("btnPendingDeliveryOrders.BackgroundImage"), System.Drawing.Image)
        Me.btnPendingDeliveryOrders.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPendingDeliveryOrders.FlatAppearance.BorderSize = 0
        Me.btnPendingDeliveryOrders.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPendingDeliveryOrders.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPendingDeliveryOrders.ForeColor = System.Drawing.Color.White
        Me.btnPendingDeliveryOrders.Location = New System.Drawing.Point(0, 0)
        Me.btnPendingDeliveryOrders.Name = "btnPendingDeliveryOrders"
        Me.btnPendingDeliveryOrders.Size = New System.Drawing.Size(115, 90)
        Me.btnPendingDeliveryOrders.TabIndex = 32
        Me.btnPendingDeliveryOrders.Tag = "btnColorGreen"
        Me.btnPendingDeliveryOrders.Text = "Pending Delivery Orders"
        Me.btnPendingDeliveryOrders.UseVisualStyleBackColor = False
        '
        'btnDeliveryDetails
        '
        Me.btnDeliveryDetails.BackColor = System.Drawing.Color.White
        Me.btnDeliveryDetails.BackgroundImage = CType(resources.GetObject("btnDeliveryDetails.BackgroundImage"), System.Drawing.Image)
        Me.btnDeliveryDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDeliveryDetails.FlatAppearance.BorderSize = 0
        Me.btnDeliveryDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeliveryDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeliveryDetails.ForeColor = System.Drawing.Color.White
        Me.btnDeliveryDetails.Location = New System.Drawing.Point(431, 486)
        Me.btnDeliveryDetails.Name = "btnDeliveryDetails"
        Me.btnDeliveryDetails.Size = New System.Drawing.Size(115, 90)
        Me.btnDeliveryDetails.TabIndex = 37
        Me.btnDeliveryDetails.Tag = "btnColorPink"
        Me.btnDeliveryDetails.Text = "Order Details"
        Me.btnDeliveryDetails.UseVisualStyleBackColor = False
        '
        'btnPrintDelivery
        '
        Me.btnPrintDelivery.BackColor = System.Drawing.Color.White
        Me.btnPrintDelivery.BackgroundImage = CType(resources.GetObject("btnPrintDelivery.BackgroundImage"), System.Drawing.Image)
        Me.btnPrintDelivery.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrintDelivery.FlatAppearance.BorderSize = 0
        Me.btnPrintDelivery.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrintDelivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintDelivery.ForeColor = System.Drawing.Color.White
        Me.btnPrintDelivery.Location = New System.Drawing.Point(549, 486)
        Me.btnPrintDelivery.Name = "btnPrintDelivery"
        Me.btnPrintDelivery.Size = New System.Drawing.Size(115, 90)
        Me.btnPrintDelivery.TabIndex = 36
        Me.btnPrintDelivery.Tag = "btnColorGray"
        Me.btnPrintDelivery.Text = "Reprint Tickets"
        Me.btnPrintDelivery.UseVisualStyleBackColor = False
        '
        'btnReassign
        '
        Me.btnReassign.BackColor = System.Drawing.Color.White
        Me.btnReassign.BackgroundImage = CType(resources.GetObject("btnReassign.BackgroundImage"), System.Drawing.Image)
        Me.btnReassign.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnReassign.FlatAppearance.BorderSize = 0
        Me.btnReassign.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReassign.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReassign.ForeColor = System.Drawing.Color.White
        Me.btnReassign.Location = New System.Drawing.Point(667, 486)
        Me.btnReassign.Name = "btnReassign"
        Me.btnReassign.Size = New System.Drawing.Size(115, 90)
        Me.btnReassign.TabIndex = 32
        Me.btnReassign.Tag = "btnColorSapphire"
        Me.btnReassign.Text = "Re-Assign Driver"
        Me.btnReassign.UseVisualStyleBackColor = False
        '
        'Button65
        '
        Me.Button65.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button65.BackgroundImage = CType(resources.GetObject("Button65.BackgroundImage"), System.Drawing.Image)
        Me.Button65.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button65.FlatAppearance.BorderSize = 0
        Me.Button65.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button65.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button65.ForeColor = System.Drawing.Color.White
        Me.Button65.Location = New System.Drawing.Point(973, 438)
        Me.Button65.Name = "Button65"
        Me.Button65.Size = New System.Drawing.Size(45, 45)
        Me.Button65.TabIndex = 28
        Me.Button65.Tag = "btnDown"
        Me.Button65.UseVisualStyleBackColor = False
        '
        'Button66
        '
        Me.Button66.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button66.BackgroundImage = CType(resources.GetObject("Button66.BackgroundImage"), System.Drawing.Image)
        Me.Button66.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button66.FlatAppearance.BorderSize = 0
        Me.Button66.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button66.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button66.ForeColor = System.Drawing.Color.White
        Me.Button66.Location = New System.Drawing.Point(973, 0)
        Me.Button66.Name = "Button66"
        Me.Button66.Size = New System.Drawing.Size(45, 45)
        Me.Button66.TabIndex = 29
        Me.Button66.Tag = "btnUp"
        Me.Button66.UseVisualStyleBackColor = False
        '
        'btnFailed
        '
        Me.btnFailed.BackColor = System.Drawing.Color.White
        Me.btnFailed.BackgroundImage = CType(resources.GetObject("btnFailed.BackgroundImage"), System.Drawing.Image)
        Me.btnFailed.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFailed.FlatAppearance.BorderSize = 0
        Me.btnFailed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFailed.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFailed.ForeColor = System.Drawing.Color.White
        Me.btnFailed.Location = New System.Drawing.Point(785, 486)
        Me.btnFailed.Name = "btnFailed"
        Me.btnFailed.Size = New System.Drawing.Size(115, 90)
        Me.btnFailed.TabIndex = 19
        Me.btnFailed.Tag = "btnColorRed"
        Me.btnFailed.Text = "Delivery Failed"
        Me.btnFailed.UseVisualStyleBackColor = False
        '
        'btnComplete
        '
        Me.btnComplete.BackColor = System.Drawing.Color.DarkGreen
        Me.btnComplete.BackgroundImage = CType(resources.GetObject("btnComplete.BackgroundImage"), System.Drawing.Image)
        Me.btnComplete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnComplete.FlatAppearance.BorderSize = 0
        Me.btnComplete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnComplete.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnComplete.ForeColor = System.Drawing.Color.White
        Me.btnComplete.Location = New System.Drawing.Point(903, 486)
        Me.btnComplete.Name = "btnComplete"
        Me.btnComplete.Size = New System.Drawing.Size(115, 90)
        Me.btnComplete.TabIndex = 18
        Me.btnComplete.Tag = "btnColorGreen"
        Me.btnComplete.Text = "Complete Delivery"
        Me.btnComplete.UseVisualStyleBackColor = False
        '
        'btnDeliveryOrderDetails
        '
        Me.btnDeliveryOrderDetails.BackColor = System.Drawing.Color.White
        Me.btnDeliveryOrderDetails.BackgroundImage = CType(resources.GetObject("btnDeliveryOrderDetails.BackgroundImage"), System.Drawing.Image)
        Me.btnDeliveryOrderDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDeliveryOrderDetails.FlatAppearance.BorderSize = 0
        Me.btnDeliveryOrderDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeliveryOrderDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeliveryOrderDetails.ForeColor = System.Drawing.Color.White
        Me.btnDeliveryOrderDetails.Location = New System.Drawing.Point(431, 486)
        Me.btnDeliveryOrderDetails.Name = "btnDeliveryOrderDetails"
        Me.btnDeliveryOrderDetails.Size = New System.Drawing.Size(115, 90)
        Me.btnDeliveryOrderDetails.TabIndex = 38
        Me.btnDeliveryOrderDetails.Tag = "btnColorPink"
        Me.btnDeliveryOrderDetails.Text = "Order Details"
        Me.btnDeliveryOrderDetails.UseVisualStyleBackColor = False
        '
        'btnMapIt
        '
        Me.btnMapIt.BackColor = System.Drawing.Color.DarkGreen
        Me.btnMapIt.BackgroundImage = CType(resources.GetObject("btnMapIt.BackgroundImage"), System.Drawing.Image)
        Me.btnMapIt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMapIt.FlatAppearance.BorderSize = 0
        Me.btnMapIt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMapIt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMapIt.ForeColor = System.Drawing.Color.White
        Me.btnMapIt.Location = New System.Drawing.Point(313, 486)
        Me.btnMapIt.Name = "btnMapIt"
        Me.btnMapIt.Size = New System.Drawing.Size(115, 90)
        Me.btnMapIt.TabIndex = 34
        Me.btnMapIt.Tag = "btnColorYellow"
        Me.btnMapIt.Text = "Map It"
        Me.btnMapIt.UseVisualStyleBackColor = False
        Me.btnMapIt.Visible = False
        '
        'Button62
        '
        Me.Button62.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button62.BackgroundImage = CType(resources.GetObject("Button62.BackgroundImage"), System.Drawing.Image)
        Me.Button62.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button62.FlatAppearance.BorderSize = 0
        Me.Button62.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button62.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button62.ForeColor = System.Drawing.Color.White
        Me.Button62.Location = New System.Drawing.Point(973, 438)
        Me.Button62.Name = "Button62"
        Me.Button62.Size = New System.Drawing.Size(45, 45)
        Me.Button62.TabIndex = 32
        Me.Button62.Tag = "btnDown"
        Me.Button62.UseVisualStyleBackColor = False
        '
        'Button63
        '
        Me.Button63.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button63.BackgroundImage = CType(resources.GetObject("Button63.BackgroundImage"), System.Drawing.Image)
        Me.Button63.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button63.FlatAppearance.BorderSize = 0
        Me.Button63.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button63.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button63.ForeColor = System.Drawing.Color.White
        Me.Button63.Location = New System.Drawing.Point(973, 0)
        Me.Button63.Name = "Button63"
        Me.Button63.Size = New System.Drawing.Size(45, 45)
        Me.Button63.TabIndex = 33
        Me.Button63.Tag = "btnUp"
        Me.Button63.UseVisualStyleBackColor = False
        '
        'btnDriverOut
        '
        Me.btnDriverOut.BackColor = System.Drawing.Color.DarkGreen
        Me.btnDriverOut.BackgroundImage = CType(resources.GetObject("btnDriverOut.BackgroundImage"), System.Drawing.Image)
        Me.btnDriverOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDriverOut.FlatAppearance.BorderSize = 0
        Me.btnDriverOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    End Sub

End Class
