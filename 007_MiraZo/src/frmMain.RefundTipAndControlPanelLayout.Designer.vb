Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart12()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.pnlRefund.Controls.Add(Me.btnRefund)
        Me.pnlRefund.Controls.Add(Me.Label11)
        Me.pnlRefund.Controls.Add(Me.cmbType)
        Me.pnlRefund.Controls.Add(Me.Label10)
        Me.pnlRefund.Controls.Add(Me.Label9)
        Me.pnlRefund.Controls.Add(Me.Label8)
        Me.pnlRefund.Location = New System.Drawing.Point(175, 117)
        Me.pnlRefund.Name = "pnlRefund"
        Me.pnlRefund.Size = New System.Drawing.Size(650, 400)
        Me.pnlRefund.TabIndex = 2
        Me.pnlRefund.Tag = "panelBG"
        Me.pnlRefund.Visible = False
        '
        'txtTaxRate
        '
        Me.txtTaxRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTaxRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxRate.FormattingEnabled = True
        Me.txtTaxRate.Location = New System.Drawing.Point(382, 88)
        Me.txtTaxRate.Name = "txtTaxRate"
        Me.txtTaxRate.Size = New System.Drawing.Size(148, 28)
        Me.txtTaxRate.TabIndex = 31
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(287, 92)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(86, 20)
        Me.Label97.TabIndex = 32
        Me.Label97.Text = "Tax Rate:"
        '
        'txtReason
        '
        Me.txtReason.Location = New System.Drawing.Point(381, 134)
        Me.txtReason.Multiline = True
        Me.txtReason.Name = "txtReason"
        Me.txtReason.Size = New System.Drawing.Size(238, 177)
        Me.txtReason.TabIndex = 30
        '
        'FlowLayoutPanel5
        '
        Me.FlowLayoutPanel5.Controls.Add(Me.txtAmount)
        Me.FlowLayoutPanel5.Controls.Add(Me.Button50)
        Me.FlowLayoutPanel5.Controls.Add(Me.Button51)
        Me.FlowLayoutPanel5.Controls.Add(Me.Button52)
        Me.FlowLayoutPanel5.Controls.Add(Me.Button53)
        Me.FlowLayoutPanel5.Controls.Add(Me.Button54)
        Me.FlowLayoutPanel5.Controls.Add(Me.Button55)
        Me.FlowLayoutPanel5.Controls.Add(Me.Button56)
        Me.FlowLayoutPanel5.Controls.Add(Me.Button57)
        Me.FlowLayoutPanel5.Controls.Add(Me.Button58)
        Me.FlowLayoutPanel5.Controls.Add(Me.Button59)
        Me.FlowLayoutPanel5.Controls.Add(Me.Button60)
        Me.FlowLayoutPanel5.Controls.Add(Me.Button61)
        Me.FlowLayoutPanel5.Location = New System.Drawing.Point(72, 88)
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        Me.FlowLayoutPanel5.Size = New System.Drawing.Size(180, 227)
        Me.FlowLayoutPanel5.TabIndex = 29
        '
        'txtAmount
        '
        Me.txtAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmount.Location = New System.Drawing.Point(3, 3)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(174, 38)
        Me.txtAmount.TabIndex = 12
        '
        'Button50
        '
        Me.Button50.BackColor = System.Drawing.Color.Black
        Me.Button50.BackgroundImage = CType(resources.GetObject("Button50.BackgroundImage"), System.Drawing.Image)
        Me.Button50.FlatAppearance.BorderSize = 0
        Me.Button50.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button50.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button50.ForeColor = System.Drawing.Color.Black
        Me.Button50.Location = New System.Drawing.Point(3, 47)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(54, 39)
        Me.Button50.TabIndex = 0
        Me.Button50.Tag = "btnColorGreen"
        Me.Button50.Text = "1"
        Me.Button50.UseVisualStyleBackColor = False
        '
        'Button51
        '
        Me.Button51.BackColor = System.Drawing.Color.Black
        Me.Button51.BackgroundImage = CType(resources.GetObject("Button51.BackgroundImage"), System.Drawing.Image)
        Me.Button51.FlatAppearance.BorderSize = 0
        Me.Button51.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button51.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button51.ForeColor = System.Drawing.Color.Black
        Me.Button51.Location = New System.Drawing.Point(63, 47)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(54, 39)
        Me.Button51.TabIndex = 1
        Me.Button51.Tag = "btnColorGreen"
        Me.Button51.Text = "2"
        Me.Button51.UseVisualStyleBackColor = False
        '
        'Button52
        '
        Me.Button52.BackColor = System.Drawing.Color.Black
        Me.Button52.BackgroundImage = CType(resources.GetObject("Button52.BackgroundImage"), System.Drawing.Image)
        Me.Button52.FlatAppearance.BorderSize = 0
        Me.Button52.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button52.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button52.ForeColor = System.Drawing.Color.Black
        Me.Button52.Location = New System.Drawing.Point(123, 47)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(54, 39)
        Me.Button52.TabIndex = 2
        Me.Button52.Tag = "btnColorGreen"
        Me.Button52.Text = "3"
        Me.Button52.UseVisualStyleBackColor = False
        '
        'Button53
        '
        Me.Button53.BackColor = System.Drawing.Color.Black
        Me.Button53.BackgroundImage = CType(resources.GetObject("Button53.BackgroundImage"), System.Drawing.Image)
        Me.Button53.FlatAppearance.BorderSize = 0
        Me.Button53.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button53.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button53.ForeColor = System.Drawing.Color.Black
        Me.Button53.Location = New System.Drawing.Point(3, 92)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(54, 39)
        Me.Button53.TabIndex = 3
        Me.Button53.Tag = "btnColorGreen"
        Me.Button53.Text = "4"
        Me.Button53.UseVisualStyleBackColor = False
        '
        'Button54
        '
        Me.Button54.BackColor = System.Drawing.Color.Black
        Me.Button54.BackgroundImage = CType(resources.GetObject("Button54.BackgroundImage"), System.Drawing.Image)
        Me.Button54.FlatAppearance.BorderSize = 0
        Me.Button54.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button54.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button54.ForeColor = System.Drawing.Color.Black
        Me.Button54.Location = New System.Drawing.Point(63, 92)
        Me.Button54.Name = "Button54"
        Me.Button54.Size = New System.Drawing.Size(54, 39)
        Me.Button54.TabIndex = 4
        Me.Button54.Tag = "btnColorGreen"
        Me.Button54.Text = "5"
        Me.Button54.UseVisualStyleBackColor = False
        '
        'Button55
        '
        Me.Button55.BackColor = System.Drawing.Color.Black
        Me.Button55.BackgroundImage = CType(resources.GetObject("Button55.BackgroundImage"), System.Drawing.Image)
        Me.Button55.FlatAppearance.BorderSize = 0
        Me.Button55.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button55.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button55.ForeColor = System.Drawing.Color.Black
        Me.Button55.Location = New System.Drawing.Point(123, 92)
        Me.Button55.Name = "Button55"
        Me.Button55.Size = New System.Drawing.Size(54, 39)
        Me.Button55.TabIndex = 5
        Me.Button55.Tag = "btnColorGreen"
        Me.Button55.Text = "6"
        Me.Button55.UseVisualStyleBackColor = False
        '
        'Button56
        '
        Me.Button56.BackColor = System.Drawing.Color.Black
        Me.Button56.BackgroundImage = CType(resources.GetObject("Button56.BackgroundImage"), System.Drawing.Image)
        Me.Button56.FlatAppearance.BorderSize = 0
        Me.Button56.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button56.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button56.ForeColor = System.Drawing.Color.Black
        Me.Button56.Location = New System.Drawing.Point(3, 137)
        Me.Button56.Name = "Button56"
        Me.Button56.Size = New System.Drawing.Size(54, 39)
        Me.Button56.TabIndex = 6
        Me.Button56.Tag = "btnColorGreen"
        Me.Button56.Text = "7"
        Me.Button56.UseVisualStyleBackColor = False
        '
        'Button57
        '
        Me.Button57.BackColor = System.Drawing.Color.Black
        Me.Button57.BackgroundImage = CType(resources.GetObject("Button57.BackgroundImage"), System.Drawing.Image)
        Me.Button57.FlatAppearance.BorderSize = 0
        Me.Button57.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button57.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button57.ForeColor = System.Drawing.Color.Black
        Me.Button57.Location = New System.Drawing.Point(63, 137)
        Me.Button57.Name = "Button57"
        Me.Button57.Size = New System.Drawing.Size(54, 39)
        Me.Button57.TabIndex = 7
        Me.Button57.Tag = "btnColorGreen"
        Me.Button57.Text = "8"
        Me.Button57.UseVisualStyleBackColor = False
        '
        'Button58
        '
        Me.Button58.BackColor = System.Drawing.Color.Black
        Me.Button58.BackgroundImage = CType(resources.GetObject("Button58.BackgroundImage"), System.Drawing.Image)
        Me.Button58.FlatAppearance.BorderSize = 0
        Me.Button58.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button58.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button58.ForeColor = System.Drawing.Color.Black
        Me.Button58.Location = New System.Drawing.Point(123, 137)
        Me.Button58.Name = "Button58"
        Me.Button58.Size = New System.Drawing.Size(54, 39)
        Me.Button58.TabIndex = 8
        Me.Button58.Tag = "btnColorGreen"
        Me.Button58.Text = "9"
        Me.Button58.UseVisualStyleBackColor = False
        '
        'Button59
        '
        Me.Button59.BackColor = System.Drawing.Color.Black
        Me.Button59.BackgroundImage = CType(resources.GetObject("Button59.BackgroundImage"), System.Drawing.Image)
        Me.Button59.FlatAppearance.BorderSize = 0
        Me.Button59.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button59.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button59.ForeColor = System.Drawing.Color.Black
        Me.Button59.Location = New System.Drawing.Point(3, 182)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(54, 39)
        Me.Button59.TabIndex = 11
        Me.Button59.Tag = "btnColorGreen"
        Me.Button59.Text = "."
        Me.Button59.UseVisualStyleBackColor = False
        '
        'Button60
        '
        Me.Button60.BackColor = System.Drawing.Color.Black
        Me.Button60.BackgroundImage = CType(resources.GetObject("Button60.BackgroundImage"), System.Drawing.Image)
        Me.Button60.FlatAppearance.BorderSize = 0
        Me.Button60.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button60.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button60.ForeColor = System.Drawing.Color.Black
        Me.Button60.Location = New System.Drawing.Point(63, 182)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(54, 39)
        Me.Button60.TabIndex = 10
        Me.Button60.Tag = "btnColorGreen"
        Me.Button60.Text = "0"
        Me.Button60.UseVisualStyleBackColor = False
        '
        'Button61
        '
        Me.Button61.BackColor = System.Drawing.Color.DarkRed
        Me.Button61.BackgroundImage = CType(resources.GetObject("Button61.BackgroundImage"), System.Drawing.Image)
        Me.Button61.FlatAppearance.BorderSize = 0
        Me.Button61.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button61.ForeColor = System.Drawing.Color.Black
        Me.Button61.Location = New System.Drawing.Point(123, 182)
        Me.Button61.Name = "Button61"
        Me.Button61.Size = New System.Drawing.Size(54, 39)
        Me.Button61.TabIndex = 9
        Me.Button61.Tag = "btnColorGreen"
        Me.Button61.Text = "Clear"
        Me.Button61.UseVisualStyleBackColor = False
        '
        'Button49
        '
        Me.Button49.BackColor = System.Drawing.Color.White
        Me.Button49.BackgroundImage = CType(resources.GetObject("Button49.BackgroundImage"), System.Drawing.Image)
        Me.Button49.FlatAppearance.BorderSize = 0
        Me.Button49.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button49.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button49.ForeColor = System.Drawing.Color.White
        Me.Button49.Location = New System.Drawing.Point(202, 318)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(122, 66)
        Me.Button49.TabIndex = 28
        Me.Button49.Tag = "btnColorRed"
        Me.Button49.Text = "Close"
        Me.Button49.UseVisualStyleBackColor = False
        '
        'btnRefund
        '
        Me.btnRefund.BackgroundImage = CType(resources.GetObject("btnRefund.BackgroundImage"), System.Drawing.Image)
        Me.btnRefund.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRefund.FlatAppearance.BorderSize = 0
        Me.btnRefund.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefund.Location = New System.Drawing.Point(330, 319)
        Me.btnRefund.Name = "btnRefund"
        Me.btnRefund.Size = New System.Drawing.Size(122, 66)
        Me.btnRefund.TabIndex = 7
        Me.btnRefund.Tag = "btnColorGreen"
        Me.btnRefund.Text = "Issue Refund"
        Me.btnRefund.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(295, 137)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 20)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Reason:"
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbType.FormattingEnabled = True
        Me.cmbType.Items.AddRange(New Object() {"Cash", "Credit", "Check", "Giftcard"})
        Me.cmbType.Location = New System.Drawing.Point(382, 54)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(148, 28)
        Me.cmbType.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(324, 57)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 20)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Type:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(125, 57)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 20)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Amount:"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(-1, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(639, 33)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Issue Refund"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnShowCredit
        '
        Me.btnShowCredit.BackColor = System.Drawing.Color.White
        Me.btnShowCredit.BackgroundImage = CType(resources.GetObject("btnShowCredit.BackgroundImage"), System.Drawing.Image)
        Me.btnShowCredit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnShowCredit.FlatAppearance.BorderSize = 0
        Me.btnShowCredit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShowCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowCredit.ForeColor = System.Drawing.Color.White
        Me.btnShowCredit.Location = New System.Drawing.Point(785, 0)
        Me.btnShowCredit.Name = "btnShowCredit"
        Me.btnShowCredit.Size = New System.Drawing.Size(115, 90)
        Me.btnShowCredit.TabIndex = 43
        Me.btnShowCredit.Tag = "btnColorGray"
        Me.btnShowCredit.Text = "Show Credit Cards"
        Me.btnShowCredit.UseVisualStyleBackColor = False
        '
        'btnShowGift
        '
        Me.btnShowGift.BackColor = System.Drawing.Color.White
        Me.btnShowGift.BackgroundImage = CType(resources.GetObject("btnShowGift.BackgroundImage"), System.Drawing.Image)
        Me.btnShowGift.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnShowGift.FlatAppearance.BorderSize = 0
        Me.btnShowGift.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShowGift.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowGift.ForeColor = System.Drawing.Color.White
        Me.btnShowGift.Location = New System.Drawing.Point(903, 0)
        Me.btnShowGift.Name = "btnShowGift"
        Me.btnShowGift.Size = New System.Drawing.Size(115, 90)
        Me.btnShowGift.TabIndex = 42
        Me.btnShowGift.Tag = "btnColorGray"
        Me.btnShowGift.Text = "Show Gift Cards"
        Me.btnShowGift.UseVisualStyleBackColor = False
        '
        'btnVoidCredit
        '
        Me.btnVoidCredit.BackgroundImage = CType(resources.GetObject("btnVoidCredit.BackgroundImage"), System.Drawing.Image)
        Me.btnVoidCredit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnVoidCredit.FlatAppearance.BorderSize = 0
        Me.btnVoidCredit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVoidCredit.Location = New System.Drawing.Point(785, 579)
        Me.btnVoidCredit.Name = "btnVoidCredit"
        Me.btnVoidCredit.Size = New System.Drawing.Size(115, 90)
        Me.btnVoidCredit.TabIndex = 40
        Me.btnVoidCredit.Tag = "btnColorRed"
        Me.btnVoidCredit.UseVisualStyleBackColor = True
        Me.btnVoidCredit.Visible = False
        '
        'btnReprint
        '
        Me.btnReprint.BackgroundImage = CType(resources.GetObject("btnReprint.BackgroundImage"), System.Drawing.Image)
        Me.btnReprint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnReprint.FlatAppearance.BorderSize = 0
        Me.btnReprint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReprint.Location = New System.Drawing.Point(670, 579)
        Me.btnReprint.Name = "btnReprint"
        Me.btnReprint.Size = New System.Drawing.Size(115, 90)
        Me.btnReprint.TabIndex = 39
        Me.btnReprint.Tag = "btnColorSapphire"
        Me.btnReprint.UseVisualStyleBackColor = True
        Me.btnReprint.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(973, 93)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(45, 45)
        Me.Button2.TabIndex = 37
        Me.Button2.Tag = "btnUp"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button144
        '
        Me.Button144.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button144.BackgroundImage = CType(resources.GetObject("Button144.BackgroundImage"), System.Drawing.Image)
        Me.Button144.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button144.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button144.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button144.ForeColor = System.Drawing.Color.White
        Me.Button144.Location = New System.Drawing.Point(973, 531)
        Me.Button144.Name = "Button144"
        Me.Button144.Size = New System.Drawing.Size(45, 45)
        Me.Button144.TabIndex = 38
        Me.Button144.Tag = "btnDown"
        Me.Button144.UseVisualStyleBackColor = False
        '
        'Button173
        '
        Me.Button173.BackgroundImage = CType(resources.GetObject("Button173.BackgroundImage"), System.Drawing.Image)
        Me.Button173.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button173.FlatAppearance.BorderSize = 0
        Me.Button173.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button173.Location = New System.Drawing.Point(0, 0)
        Me.Button173.Name = "Button173"
        Me.Button173.Size = New System.Drawing.Size(70, 70)
        Me.Button173.TabIndex = 31
        Me.Button173.Tag = "btnExit"
        Me.Button173.UseVisualStyleBackColor = True
        '
        'btnSumbitTip
        '
        Me.btnSumbitTip.BackColor = System.Drawing.Color.White
        Me.btnSumbitTip.BackgroundImage = CType(resources.GetObject("btnSumbitTip.BackgroundImage"), System.Drawing.Image)
        Me.btnSumbitTip.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSumbitTip.FlatAppearance.BorderSize = 0
        Me.btnSumbitTip.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSumbitTip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSumbitTip.ForeColor = System.Drawing.Color.White
        Me.btnSumbitTip.Location = New System.Drawing.Point(213, 68)
        Me.btnSumbitTip.Name = "btnSumbitTip"
        Me.btnSumbitTip.Size = New System.Drawing.Size(140, 289)
        Me.btnSumbitTip.TabIndex = 16
        Me.btnSumbitTip.Tag = "btnSubmit"
        Me.btnSumbitTip.UseVisualStyleBackColor = False
        '
        'Button191
        '
        Me.Button191.BackColor = System.Drawing.Color.Black
        Me.Button191.BackgroundImage = CType(resources.GetObject("Button191.BackgroundImage"), System.Drawing.Image)
        Me.Button191.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button191.FlatAppearance.BorderSize = 0
        Me.Button191.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button191.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button191.ForeColor = System.Drawing.Color.Black
        Me.Button191.Location = New System.Drawing.Point(3, 29)
        Me.Button191.Name = "Button191"
        Me.Button191.Size = New System.Drawing.Size(54, 54)
        Me.Button191.TabIndex = 0
        Me.Button191.Tag = "NUMPAD"
        Me.Button191.Text = "1"
        Me.Button191.UseVisualStyleBackColor = False
        '
        'Button192
        '
        Me.Button192.BackColor = System.Drawing.Color.Black
        Me.Button192.BackgroundImage = CType(resources.GetObject("Button192.BackgroundImage"), System.Drawing.Image)
        Me.Button192.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button192.FlatAppearance.BorderSize = 0
        Me.Button192.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button192.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button192.ForeColor = System.Drawing.Color.Black
        Me.Button192.Location = New System.Drawing.Point(63, 29)
        Me.Button192.Name = "Button192"
        Me.Button192.Size = New System.Drawing.Size(54, 54)
        Me.Button192.TabIndex = 1
        Me.Button192.Tag = "NUMPAD"
        Me.Button192.Text = "2"
        Me.Button192.UseVisualStyleBackColor = False
        '
        'Button193
        '
        Me.Button193.BackColor = System.Drawing.Color.Black
        Me.Button193.BackgroundImage = CType(resources.GetObject("Button193.BackgroundImage"), System.Drawing.Image)
        Me.Button193.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button193.FlatAppearance.BorderSize = 0
        Me.Button193.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button193.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button193.ForeColor = System.Drawing.Color.Black
        Me.Button193.Location = New System.Drawing.Point(123, 29)
        Me.Button193.Name = "Button193"
        Me.Button193.Size = New System.Drawing.Size(54, 54)
        Me.Button193.TabIndex = 2
        Me.Button193.Tag = "NUMPAD"
        Me.Button193.Text = "3"
        Me.Button193.UseVisualStyleBackColor = False
        '
        'Button194
        '
        Me.Button194.BackColor = System.Drawing.Color.Black
        Me.Button194.BackgroundImage = CType(resources.GetObject("Button194.BackgroundImage"), System.Drawing.Image)
        Me.Button194.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button194.FlatAppearance.BorderSize = 0
        Me.Button194.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button194.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button194.ForeColor = System.Drawing.Color.Black
        Me.Button194.Location = New System.Drawing.Point(3, 89)
        Me.Button194.Name = "Button194"
        Me.Button194.Size = New System.Drawing.Size(54, 54)
        Me.Button194.TabIndex = 3
        Me.Button194.Tag = "NUMPAD"
        Me.Button194.Text = "4"
        Me.Button194.UseVisualStyleBackColor = False
        '
        'Button195
        '
        Me.Button195.BackColor = System.Drawing.Color.Black
        Me.Button195.BackgroundImage = CType(resources.GetObject("Button195.BackgroundImage"), System.Drawing.Image)
        Me.Button195.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button195.FlatAppearance.BorderSize = 0
        Me.Button195.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button195.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button195.ForeColor = System.Drawing.Color.Black
        Me.Button195.Location = New System.Drawing.Point(63, 89)
        Me.Button195.Name = "Button195"
        Me.Button195.Size = New System.Drawing.Size(54, 54)
        Me.Button195.TabIndex = 4
        Me.Button195.Tag = "NUMPAD"
        Me.Button195.Text = "5"
        Me.Button195.UseVisualStyleBackColor = False
        '
        'Button196
        '
        Me.Button196.BackColor = System.Drawing.Color.Black
        Me.Button196.BackgroundImage = CType(resources.GetObject("Button196.BackgroundImage"), System.Drawing.Image)
        Me.Button196.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button196.FlatAppearance.BorderSize = 0
        Me.Button196.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button196.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button196.ForeColor = System.Drawing.Color.Black
        Me.Button196.Location = New System.Drawing.Point(123, 89)
        Me.Button196.Name = "Button196"
        Me.Button196.Size = New System.Drawing.Size(54, 54)
        Me.Button196.TabIndex = 5
        Me.Button196.Tag = "NUMPAD"
        Me.Button196.Text = "6"
        Me.Button196.UseVisualStyleBackColor = False
        '
        'Button197
        '
        Me.Button197.BackColor = System.Drawing.Color.Black
        Me.Button197.BackgroundImage = CType(resources.GetObject("Button197.BackgroundImage"), System.Drawing.Image)
        Me.Button197.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button197.FlatAppearance.BorderSize = 0
        Me.Button197.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button197.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button197.ForeColor = System.Drawing.Color.Black
        Me.Button197.Location = New System.Drawing.Point(3, 149)
        Me.Button197.Name = "Button197"
        Me.Button197.Size = New System.Drawing.Size(54, 54)
        Me.Button197.TabIndex = 6
        Me.Button197.Tag = "NUMPAD"
        Me.Button197.Text = "7"
        Me.Button197.UseVisualStyleBackColor = False
        '
        'Button198
        '
        Me.Button198.BackColor = System.Drawing.Color.Black
        Me.Button198.BackgroundImage = CType(resources.GetObject("Button198.BackgroundImage"), System.Drawing.Image)
        Me.Button198.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button198.FlatAppearance.BorderSize = 0
        Me.Button198.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button198.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button198.ForeColor = System.Drawing.Color.Black
        Me.Button198.Location = New System.Drawing.Point(63, 149)
        Me.Button198.Name = "Button198"
        Me.Button198.Size = New System.Drawing.Size(54, 54)
        Me.Button198.TabIndex = 7
        Me.Button198.Tag = "NUMPAD"
        Me.Button198.Text = "8"
        Me.Button198.UseVisualStyleBackColor = False
        '
        'Button199
        '
        Me.Button199.BackColor = System.Drawing.Color.Black
        Me.Button199.BackgroundImage = CType(resources.GetObject("Button199.BackgroundImage"), System.Drawing.Image)
        Me.Button199.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button199.FlatAppearance.BorderSize = 0
        Me.Button199.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button199.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button199.ForeColor = System.Drawing.Color.Black
        Me.Button199.Location = New System.Drawing.Point(123, 149)
        Me.Button199.Name = "Button199"
        Me.Button199.Size = New System.Drawing.Size(54, 54)
        Me.Button199.TabIndex = 8
        Me.Button199.Tag = "NUMPAD"
        Me.Button199.Text = "9"
        Me.Button199.UseVisualStyleBackColor = False
        '
        'Button200
        '
        Me.Button200.BackColor = System.Drawing.Color.Transparent
        Me.Button200.BackgroundImage = CType(resources.GetObject("Button200.BackgroundImage"), System.Drawing.Image)
        Me.Button200.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button200.FlatAppearance.BorderSize = 0
        Me.Button200.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button200.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button200.ForeColor = System.Drawing.Color.Black
        Me.Button200.Location = New System.Drawing.Point(3, 209)
        Me.Button200.Name = "Button200"
        Me.Button200.Size = New System.Drawing.Size(54, 54)
        Me.Button200.TabIndex = 13
        Me.Button200.Tag = "NUMPAD"
        Me.Button200.Text = "."
        Me.Button200.UseVisualStyleBackColor = False
        '
        'Button201
        '
        Me.Button201.BackColor = System.Drawing.Color.Black
        Me.Button201.BackgroundImage = CType(resources.GetObject("Button201.BackgroundImage"), System.Drawing.Image)
        Me.Button201.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button201.FlatAppearance.BorderSize = 0
        Me.Button201.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button201.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button201.ForeColor = System.Drawing.Color.Black
        Me.Button201.Location = New System.Drawing.Point(63, 209)
        Me.Button201.Name = "Button201"
        Me.Button201.Size = New System.Drawing.Size(54, 54)
        Me.Button201.TabIndex = 10
        Me.Button201.Tag = "NUMPAD"
        Me.Button201.Text = "0"
        Me.Button201.UseVisualStyleBackColor = False
        '
        'Button202
        '
        Me.Button202.BackColor = System.Drawing.Color.DarkRed
        Me.Button202.BackgroundImage = CType(resources.GetObject("Button202.BackgroundImage"), System.Drawing.Image)
        Me.Button202.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button202.FlatAppearance.BorderSize = 0
        Me.Button202.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button202.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button202.ForeColor = System.Drawing.Color.Black
        Me.Button202.Location = New System.Drawing.Point(123, 209)
        Me.Button202.Name = "Button202"
        Me.Button202.Size = New System.Drawing.Size(54, 54)
        Me.Button202.TabIndex = 9
        Me.Button202.Tag = "NUMPADCLEAR"
        Me.Button202.Text = "Close"
        Me.Button202.UseVisualStyleBackColor = False
        '
        'btnAddTip
        '
        Me.btnAddTip.BackgroundImage = CType(resources.GetObject("btnAddTip.BackgroundImage"), System.Drawing.Image)
        Me.btnAddTip.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAddTip.FlatAppearance.BorderSize = 0
        Me.btnAddTip.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddTip.Location = New System.Drawing.Point(903, 579)
        Me.btnAddTip.Name = "btnAddTip"
        Me.btnAddTip.Size = New System.Drawing.Size(115, 90)
        Me.btnAddTip.TabIndex = 28
        Me.btnAddTip.Tag = "btnColorGreen"
        Me.btnAddTip.UseVisualStyleBackColor = True
        Me.btnAddTip.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(73, 171)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(219, 23)
        Me.PictureBox2.TabIndex = 38
        Me.PictureBox2.TabStop = False
        '
        'Button222
        '
        Me.Button222.BackColor = System.Drawing.Color.White
        Me.Button222.BackgroundImage = CType(resources.GetObject("Button222.BackgroundImage"), System.Drawing.Image)
        Me.Button222.FlatAppearance.BorderSize = 0
        Me.Button222.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button222.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button222.ForeColor = System.Drawing.Color.White
        Me.Button222.Location = New System.Drawing.Point(117, 22)
        Me.Button222.Name = "Button222"
        Me.Button222.Size = New System.Drawing.Size(122, 66)
        Me.Button222.TabIndex = 33
        Me.Button222.Text = "Manual Card Entry"
        Me.Button222.UseVisualStyleBackColor = False
        '
        'Button220
        '
        Me.Button220.BackColor = System.Drawing.Color.White
        Me.Button220.BackgroundImage = CType(resources.GetObject("Button220.BackgroundImage"), System.Drawing.Image)
        Me.Button220.FlatAppearance.BorderSize = 0
        Me.Button220.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button220.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button220.ForeColor = System.Drawing.Color.White
        Me.Button220.Location = New System.Drawing.Point(216, 283)
        Me.Button220.Name = "Button220"
        Me.Button220.Size = New System.Drawing.Size(122, 66)
        Me.Button220.TabIndex = 42
        Me.Button220.Text = "Authorize Refund"
        Me.Button220.UseVisualStyleBackColor = False
        '
        'Button221
        '
        Me.Button221.BackColor = System.Drawing.Color.White
        Me.Button221.BackgroundImage = CType(resources.GetObject("Button221.BackgroundImage"), System.Drawing.Image)
        Me.Button221.FlatAppearance.BorderSize = 0
        Me.Button221.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button221.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button221.ForeColor = System.Drawing.Color.White
        Me.Button221.Location = New System.Drawing.Point(3, 283)
        Me.Button221.Name = "Button221"
        Me.Button221.Size = New System.Drawing.Size(122, 66)
        Me.Button221.TabIndex = 41
        Me.Button221.UseVisualStyleBackColor = False
        '
        'btnEmployeeCP
        '
        Me.btnEmployeeCP.BackColor = System.Drawing.Color.White
        Me.btnEmployeeCP.BackgroundImage = My.Resources.Resources.employee_control
        Me.btnEmployeeCP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEmployeeCP.FlatAppearance.BorderSize = 0
        Me.btnEmployeeCP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmployeeCP.Location = New System.Drawing.Point(354, 186)
        Me.btnEmployeeCP.Name = "btnEmployeeCP"
        Me.btnEmployeeCP.Size = New System.Drawing.Size(115, 90)
        Me.btnEmployeeCP.TabIndex = 35
        Me.btnEmployeeCP.Tag = "btnColorGray"
        Me.btnEmployeeCP.UseVisualStyleBackColor = False
        '
        'btnNoSale
        '
        Me.btnNoSale.BackgroundImage = CType(resources.GetObject("btnNoSale.BackgroundImage"), System.Drawing.Image)
        Me.btnNoSale.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNoSale.FlatAppearance.BorderSize = 0
        Me.btnNoSale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNoSale.Location = New System.Drawing.Point(0, 0)
        Me.btnNoSale.Name = "btnNoSale"
        Me.btnNoSale.Size = New System.Drawing.Size(115, 90)
        Me.btnNoSale.TabIndex = 0
        Me.btnNoSale.Tag = "btnColorGray"
        Me.btnNoSale.UseVisualStyleBackColor = True
        '
        'btnBackup
        '
        Me.btnBackup.BackColor = System.Drawing.Color.White
        Me.btnBackup.BackgroundImage = My.Resources.Resources.backup_system
        Me.btnBackup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBackup.FlatAppearance.BorderSize = 0
        Me.btnBackup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBackup.Location = New System.Drawing.Point(118, 372)
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.Size = New System.Drawing.Size(115, 90)
        Me.btnBackup.TabIndex = 34
        Me.btnBackup.Tag = "btnColorGray"
        Me.btnBackup.UseVisualStyleBackColor = False
        Me.btnBackup.Visible = False
        '
        'btnQuickReport
        '
        Me.btnQuickReport.BackColor = System.Drawing.Color.White
        Me.btnQuickReport.BackgroundImage = My.Resources.Resources.quick_report
        Me.btnQuickReport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnQuickReport.FlatAppearance.BorderSize = 0
        Me.btnQuickReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnQuickReport.Location = New System.Drawing.Point(354, 279)
        Me.btnQuickReport.Name = "btnQuickReport"
        Me.btnQuickReport.Size = New System.Drawing.Size(115, 90)
        Me.btnQuickReport.TabIndex = 36
        Me.btnQuickReport.Tag = "btnColorGray"
        Me.btnQuickReport.UseVisualStyleBackColor = False
        '
        'btnTablets
        '
        Me.btnTablets.BackColor = System.Drawing.Color.White
        Me.btnTablets.BackgroundImage = My.Resources.Resources.tablet_connections
        Me.btnTablets.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTablets.FlatAppearance.BorderSize = 0
        Me.btnTablets.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTablets.Location = New System.Drawing.Point(0, 372)
        Me.btnTablets.Name = "btnTablets"
        Me.btnTablets.Size = New System.Drawing.Size(115, 90)
        Me.btnTablets.TabIndex = 33
        Me.btnTablets.Tag = "btnColorGray"
        Me.btnTablets.UseVisualStyleBackColor = False
        '
        'Button99
        '
        Me.Button99.FlatAppearance.BorderSize = 0
        Me.Button99.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button99.Location = New System.Drawing.Point(236, 372)
        Me.Button99.Name = "Button99"
        Me.Button99.Size = New System.Drawing.Size(115, 90)
        Me.Button99.TabIndex = 37
        Me.Button99.Tag = "btnColorGray"
        Me.Button99.Text = "Memberships"
        Me.Button99.UseVisualStyleBackColor = True
        '
        'btnTransferInventory
        '
        Me.btnTransferInventory.BackColor = System.Drawing.Color.White
        Me.btnTransferInventory.BackgroundImage = My.Resources.Resources.inventory_transfer
        Me.btnTransferInventory.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTransferInventory.FlatAppearance.BorderSize = 0
        Me.btnTransferInventory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTransferInventory.Location = New System.Drawing.Point(472, 279)
        Me.btnTransferInventory.Name = "btnTransferInventory"
        Me.btnTransferInventory.Size = New System.Drawing.Size(115, 90)
        Me.btnTransferInventory.TabIndex = 31
        Me.btnTransferInventory.Tag = "btnColorGray"
        Me.btnTransferInventory.UseVisualStyleBackColor = False
        '
        'btnKitchenTickets
        '
        Me.btnKitchenTickets.BackColor = System.Drawing.Color.White
        Me.btnKitchenTickets.BackgroundImage = My.Resources.Resources.kitchen_tickets
        Me.btnKitchenTickets.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnKitchenTickets.FlatAppearance.BorderSize = 0
        Me.btnKitchenTickets.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKitchenTickets.Location = New System.Drawing.Point(236, 186)
        Me.btnKitchenTickets.Name = "btnKitchenTickets"
        Me.btnKitchenTickets.Size = New System.Drawing.Size(115, 90)
        Me.btnKitchenTickets.TabIndex = 32
        Me.btnKitchenTickets.Tag = "btnColorGray"
        Me.btnKitchenTickets.UseVisualStyleBackColor = False
        '
        'btnCustomer
        '
        Me.btnCustomer.BackColor = System.Drawing.Color.White
        Me.btnCustomer.BackgroundImage = CType(resources.GetObject("btnCustomer.BackgroundImage"), System.Drawing.Image)
        Me.btnCustomer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCustomer.FlatAppearance.BorderSize = 0
        Me.btnCustomer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCustomer.Location = New System.Drawing.Point(118, 186)
        Me.btnCustomer.Name = "btnCustomer"
        Me.btnCustomer.Size = New System.Drawing.Size(115, 90)
        Me.btnCustomer.TabIndex = 20
        Me.btnCustomer.Tag = "btnColorGray"
        Me.btnCustomer.UseVisualStyleBackColor = False
        '
        'btnIssueRefund
        '
        Me.btnIssueRefund.BackgroundImage = CType(resources.GetObject("btnIssueRefund.BackgroundImage"), System.Drawing.Image)
        Me.btnIssueRefund.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnIssueRefund.FlatAppearance.BorderSize = 0
        Me.btnIssueRefund.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIssueRefund.Location = New System.Drawing.Point(118, 0)
        Me.btnIssueRefund.Name = "btnIssueRefund"
        Me.btnIssueRefund.Size = New System.Drawing.Size(115, 90)
        Me.btnIssueRefund.TabIndex = 1
        Me.btnIssueRefund.Tag = "btnColorGray"
        Me.btnIssueRefund.UseVisualStyleBackColor = True
        '
        'btnMenu
        '
        Me.btnMenu.BackColor = System.Drawing.Color.White
        Me.btnMenu.BackgroundImage = CType(resources.GetObject("btnMenu.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu.FlatAppearance.BorderSize = 0
        Me.btnMenu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu.Location = New System.Drawing.Point(0, 186)
        Me.btnMenu.Name = "btnMenu"
        Me.btnMenu.Size = New System.Drawing.Size(115, 90)
        Me.btnMenu.TabIndex = 19
        Me.btnMenu.Tag = "btnColorGray"
        Me.btnMenu.UseVisualStyleBackColor = False
        '
        'btnTillManager
        '
        Me.btnTillManager.BackgroundImage = CType(resources.GetObject("btnTillManager.BackgroundImage"), System.Drawing.Image)
        Me.btnTillManager.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTillManager.FlatAppearance.BorderSize = 0
        Me.btnTillManager.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTillManager.Location = New System.Drawing.Point(236, 0)
        Me.btnTillManager.Name = "btnTillManager"
        Me.btnTillManager.Size = New System.Drawing.Size(115, 90)
        Me.btnTillManager.TabIndex = 22
        Me.btnTillManager.Tag = "btnColorGray"
        Me.btnTillManager.UseVisualStyleBackColor = True
        '
        'btnViewTrans
        '
        Me.btnViewTrans.BackgroundImage = CType(resources.GetObject("btnViewTrans.BackgroundImage"), System.Drawing.Image)
        Me.btnViewTrans.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnViewTrans.FlatAppearance.BorderSize = 0
        Me.btnViewTrans.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnViewTrans.Location = New System.Drawing.Point(354, 0)
        Me.btnViewTrans.Name = "btnViewTrans"
        Me.btnViewTrans.Size = New System.Drawing.Size(115, 90)
        Me.btnViewTrans.TabIndex = 3
        Me.btnViewTrans.Tag = "btnColorGray"
        Me.btnViewTrans.UseVisualStyleBackColor = True
        '
        'btnFinger
        '
        Me.btnFinger.BackColor = System.Drawing.Color.White
        Me.btnFinger.BackgroundImage = CType(resources.GetObject("btnFinger.BackgroundImage"), System.Drawing.Image)
        Me.btnFinger.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFinger.FlatAppearance.BorderSize = 0
        Me.btnFinger.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFinger.Location = New System.Drawing.Point(472, 93)
        Me.btnFinger.Name = "btnFinger"
        Me.btnFinger.Size = New System.Drawing.Size(115, 90)
        Me.btnFinger.TabIndex = 18
        Me.btnFinger.Tag = "btnColorGray"
        Me.btnFinger.UseVisualStyleBackColor = False
        '
        'btnPayInOut
        '
        Me.btnPayInOut.BackgroundImage = CType(resources.GetObject("btnPayInOut.BackgroundImage"), System.Drawing.Image)
        Me.btnPayInOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPayInOut.FlatAppearance.BorderSize = 0
        Me.btnPayInOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPayInOut.Location = New System.Drawing.Point(472, 0)
        Me.btnPayInOut.Name = "btnPayInOut"
        Me.btnPayInOut.Size = New System.Drawing.Size(115, 90)
        Me.btnPayInOut.TabIndex = 5
        Me.btnPayInOut.Tag = "btnColorGray"
        Me.btnPayInOut.UseVisualStyleBackColor = True
        '
        'btnReservations
        '
        Me.btnReservations.BackColor = System.Drawing.Color.White
        Me.btnReservations.BackgroundImage = CType(resources.GetObject("btnReservations.BackgroundImage"), System.Drawing.Image)
        Me.btnReservations.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnReservations.FlatAppearance.BorderSize = 0
        Me.btnReservations.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReservations.Location = New System.Drawing.Point(472, 186)
        Me.btnReservations.Name = "btnReservations"
        Me.btnReservations.Size = New System.Drawing.Size(115, 90)
        Me.btnReservations.TabIndex = 24
        Me.btnReservations.Tag = "btnColorGray"
        Me.btnReservations.UseVisualStyleBackColor = False
        '
        'btnAddTips
        '
        Me.btnAddTips.BackColor = System.Drawing.Color.White
        Me.btnAddTips.BackgroundImage = CType(resources.GetObject("btnAddTips.BackgroundImage"), System.Drawing.Image)
        Me.btnAddTips.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAddTips.FlatAppearance.BorderSize = 0
        Me.btnAddTips.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddTips.Location = New System.Drawing.Point(0, 93)
        Me.btnAddTips.Name = "btnAddTips"
        Me.btnAddTips.Size = New System.Drawing.Size(115, 90)
        Me.btnAddTips.TabIndex = 11
        Me.btnAddTips.Tag = "btnColorGray"
        Me.btnAddTips.UseVisualStyleBackColor = False
        '
        'btnEOD
        '
        Me.btnEOD.BackColor = System.Drawing.Color.White
        Me.btnEOD.BackgroundImage = CType(resources.GetObject("btnEOD.BackgroundImage"), System.Drawing.Image)
        Me.btnEOD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEOD.FlatAppearance.BorderSize = 0
        Me.btnEOD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEOD.Location = New System.Drawing.Point(354, 93)
        Me.btnEOD.Name = "btnEOD"
        Me.btnEOD.Size = New System.Drawing.Size(115, 90)
        Me.btnEOD.TabIndex = 16
        Me.btnEOD.Tag = "btnColorGray"
        Me.btnEOD.UseVisualStyleBackColor = False
        '
        'btnReports
        '
        Me.btnReports.BackColor = System.Drawing.Color.White
        Me.btnReports.BackgroundImage = CType(resources.GetObject("btnReports.BackgroundImage"), System.Drawing.Image)
        Me.btnReports.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnReports.FlatAppearance.BorderSize = 0
        Me.btnReports.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReports.Location = New System.Drawing.Point(236, 279)
        Me.btnReports.Name = "btnReports"
        Me.btnReports.Size = New System.Drawing.Size(115, 90)
        Me.btnReports.TabIndex = 27
        Me.btnReports.Tag = "btnColorGray"
        Me.btnReports.UseVisualStyleBackColor = False
        '
        'btnGiftCards
        '
        Me.btnGiftCards.BackColor = System.Drawing.Color.White
        Me.btnGiftCards.BackgroundImage = CType(resources.GetObject("btnGiftCards.BackgroundImage"), System.Drawing.Image)
        Me.btnGiftCards.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGiftCards.FlatAppearance.BorderSize = 0
        Me.btnGiftCards.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGiftCards.Location = New System.Drawing.Point(0, 279)
        Me.btnGiftCards.Name = "btnGiftCards"
        Me.btnGiftCards.Size = New System.Drawing.Size(115, 90)
        Me.btnGiftCards.TabIndex = 25
        Me.btnGiftCards.Tag = "btnColorGray"
        Me.btnGiftCards.UseVisualStyleBackColor = False
        '
        'btnBatch
        '
        Me.btnBatch.BackColor = System.Drawing.Color.White
    End Sub

End Class
