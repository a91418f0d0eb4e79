Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.pnlPCCharge.Location = New System.Drawing.Point(329, 141)
        Me.pnlPCCharge.Name = "pnlPCCharge"
        Me.pnlPCCharge.Size = New System.Drawing.Size(343, 352)
        Me.pnlPCCharge.TabIndex = 48
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(60, 207)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(49, 13)
        Me.Label90.TabIndex = 52
        Me.Label90.Text = "Amount"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(60, 166)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(87, 13)
        Me.Label91.TabIndex = 51
        Me.Label91.Text = "Name on Card"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(60, 126)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(142, 13)
        Me.Label92.TabIndex = 50
        Me.Label92.Text = "Expiration Date (MMYY)"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(60, 86)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(80, 13)
        Me.Label93.TabIndex = 49
        Me.Label93.Text = "Card Number"
        '
        'txtissuer
        '
        Me.txtissuer.Enabled = False
        Me.txtissuer.Location = New System.Drawing.Point(121, -24)
        Me.txtissuer.Name = "txtissuer"
        Me.txtissuer.Size = New System.Drawing.Size(100, 20)
        Me.txtissuer.TabIndex = 44
        '
        'txtTicket
        '
        Me.txtTicket.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTicket.Location = New System.Drawing.Point(3, -28)
        Me.txtTicket.Name = "txtTicket"
        Me.txtTicket.Size = New System.Drawing.Size(120, 21)
        Me.txtTicket.TabIndex = 48
        '
        'txtCreditAmount
        '
        Me.txtCreditAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCreditAmount.Location = New System.Drawing.Point(64, 223)
        Me.txtCreditAmount.Name = "txtCreditAmount"
        Me.txtCreditAmount.ReadOnly = True
        Me.txtCreditAmount.Size = New System.Drawing.Size(100, 21)
        Me.txtCreditAmount.TabIndex = 47
        '
        'txtName
        '
        Me.txtName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(63, 182)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(184, 21)
        Me.txtName.TabIndex = 46
        '
        'txtExpDate
        '
        Me.txtExpDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExpDate.Location = New System.Drawing.Point(63, 142)
        Me.txtExpDate.MaxLength = 4
        Me.txtExpDate.Name = "txtExpDate"
        Me.txtExpDate.Size = New System.Drawing.Size(56, 21)
        Me.txtExpDate.TabIndex = 45
        '
        'txtCard
        '
        Me.txtCard.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCard.Location = New System.Drawing.Point(63, 102)
        Me.txtCard.Name = "txtCard"
        Me.txtCard.Size = New System.Drawing.Size(216, 21)
        Me.txtCard.TabIndex = 43
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.Panel3)
        Me.pnlButtons.Location = New System.Drawing.Point(0, 0)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(1018, 669)
        Me.pnlButtons.TabIndex = 5
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnEmployeeCP)
        Me.Panel3.Controls.Add(Me.btnNoSale)
        Me.Panel3.Controls.Add(Me.btnBackup)
        Me.Panel3.Controls.Add(Me.btnQuickReport)
        Me.Panel3.Controls.Add(Me.btnTablets)
        Me.Panel3.Controls.Add(Me.btnTransferInventory)
        Me.Panel3.Controls.Add(Me.btnKitchenTickets)
        Me.Panel3.Controls.Add(Me.btnCustomer)
        Me.Panel3.Controls.Add(Me.btnIssueRefund)
        Me.Panel3.Controls.Add(Me.btnMenu)
        Me.Panel3.Controls.Add(Me.btnTillManager)
        Me.Panel3.Controls.Add(Me.Button99)
        Me.Panel3.Controls.Add(Me.btnTransferFunds)
        Me.Panel3.Controls.Add(Me.btnViewTrans)
        Me.Panel3.Controls.Add(Me.btnFinger)
        Me.Panel3.Controls.Add(Me.btnPayInOut)
        Me.Panel3.Controls.Add(Me.btnReservations)
        Me.Panel3.Controls.Add(Me.btnAddTips)
        Me.Panel3.Controls.Add(Me.btnEOD)
        Me.Panel3.Controls.Add(Me.btnReports)
        Me.Panel3.Controls.Add(Me.btnGiftCards)
        Me.Panel3.Controls.Add(Me.btnBatch)
        Me.Panel3.Controls.Add(Me.btnTransfer)
        Me.Panel3.Controls.Add(Me.btnOffline)
        Me.Panel3.Location = New System.Drawing.Point(215, 103)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(587, 462)
        Me.Panel3.TabIndex = 37
        '
        'btnTransferFunds
        '
        Me.btnTransferFunds.BackColor = System.Drawing.Color.White
        Me.btnTransferFunds.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTransferFunds.FlatAppearance.BorderSize = 0
        Me.btnTransferFunds.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTransferFunds.Location = New System.Drawing.Point(354, 186)
        Me.btnTransferFunds.Name = "btnTransferFunds"
        Me.btnTransferFunds.Size = New System.Drawing.Size(115, 90)
        Me.btnTransferFunds.TabIndex = 23
        Me.btnTransferFunds.Tag = "btnColorGray"
        Me.btnTransferFunds.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 30000
        '
        'pnlCustomer
        '
        Me.pnlCustomer.Controls.Add(Me.Panel2)
        Me.pnlCustomer.Location = New System.Drawing.Point(3, 96)
        Me.pnlCustomer.Name = "pnlCustomer"
        Me.pnlCustomer.Size = New System.Drawing.Size(1018, 669)
        Me.pnlCustomer.TabIndex = 39
        Me.pnlCustomer.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.btnDefault2)
        Me.Panel2.Controls.Add(Me.btnDefault)
        Me.Panel2.Controls.Add(Me.Button137)
        Me.Panel2.Controls.Add(Me.Button138)
        Me.Panel2.Controls.Add(Me.btnNewCustomer)
        Me.Panel2.Controls.Add(Me.pnlPhone)
        Me.Panel2.Controls.Add(Me.pnlLastName)
        Me.Panel2.Controls.Add(Me.pnlCustInfo)
        Me.Panel2.Controls.Add(Me.pnlShow)
        Me.Panel2.Controls.Add(Me.pnlAddressShow)
        Me.Panel2.Controls.Add(Me.pnlNewCustomer)
        Me.Panel2.Controls.Add(Me.btnChange)
        Me.Panel2.Controls.Add(Me.Button15)
        Me.Panel2.Location = New System.Drawing.Point(0, 13)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1000, 600)
        Me.Panel2.TabIndex = 0
        '
        'pnlPhone
        '
        Me.pnlPhone.Controls.Add(Me.Label44)
        Me.pnlPhone.Controls.Add(Me.FlowLayoutPanel11)
        Me.pnlPhone.Controls.Add(Me.btnSearchPhone)
        Me.pnlPhone.Location = New System.Drawing.Point(22, 25)
        Me.pnlPhone.Name = "pnlPhone"
        Me.pnlPhone.Size = New System.Drawing.Size(289, 346)
        Me.pnlPhone.TabIndex = 26
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label44.Location = New System.Drawing.Point(3, 35)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(283, 33)
        Me.Label44.TabIndex = 39
        Me.Label44.Text = "Search Customer"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FlowLayoutPanel11
        '
        Me.FlowLayoutPanel11.Controls.Add(Me.RichTextBox2)
        Me.FlowLayoutPanel11.Controls.Add(Me.txtInputPhone)
        Me.FlowLayoutPanel11.Controls.Add(Me.Button124)
        Me.FlowLayoutPanel11.Controls.Add(Me.Button125)
        Me.FlowLayoutPanel11.Controls.Add(Me.Button126)
        Me.FlowLayoutPanel11.Controls.Add(Me.Button127)
        Me.FlowLayoutPanel11.Controls.Add(Me.Button128)
        Me.FlowLayoutPanel11.Controls.Add(Me.Button129)
        Me.FlowLayoutPanel11.Controls.Add(Me.Button130)
        Me.FlowLayoutPanel11.Controls.Add(Me.Button131)
        Me.FlowLayoutPanel11.Controls.Add(Me.Button132)
        Me.FlowLayoutPanel11.Controls.Add(Me.Button133)
        Me.FlowLayoutPanel11.Controls.Add(Me.Button134)
        Me.FlowLayoutPanel11.Controls.Add(Me.Button135)
        Me.FlowLayoutPanel11.Location = New System.Drawing.Point(3, 75)
        Me.FlowLayoutPanel11.Name = "FlowLayoutPanel11"
        Me.FlowLayoutPanel11.Size = New System.Drawing.Size(180, 269)
        Me.FlowLayoutPanel11.TabIndex = 20
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox2.ForeColor = System.Drawing.Color.Black
        Me.RichTextBox2.Location = New System.Drawing.Point(3, 3)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(174, 37)
        Me.RichTextBox2.TabIndex = 21
        Me.RichTextBox2.Text = "Enter the last 4 digits" & Global.Microsoft.VisualBasic.ChrW(10) & "of their phone number."
        '
        'txtInputPhone
        '
        Me.txtInputPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInputPhone.Location = New System.Drawing.Point(3, 46)
        Me.txtInputPhone.Name = "txtInputPhone"
        Me.txtInputPhone.Size = New System.Drawing.Size(174, 38)
        Me.txtInputPhone.TabIndex = 12
        '
        'pnlLastName
        '
        Me.pnlLastName.Controls.Add(Me.Button140)
        Me.pnlLastName.Controls.Add(Me.txtLastName)
        Me.pnlLastName.Controls.Add(Me.Label45)
        Me.pnlLastName.Controls.Add(Me.Label47)
        Me.pnlLastName.Location = New System.Drawing.Point(22, 21)
        Me.pnlLastName.Name = "pnlLastName"
        Me.pnlLastName.Size = New System.Drawing.Size(289, 351)
        Me.pnlLastName.TabIndex = 43
        Me.pnlLastName.Visible = False
        '
        'txtLastName
        '
        Me.txtLastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastName.Location = New System.Drawing.Point(6, 101)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(272, 29)
        Me.txtLastName.TabIndex = 42
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(8, 72)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(270, 24)
        Me.Label45.TabIndex = 41
        Me.Label45.Text = "Last Name or ID:"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label47
        '
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label47.Location = New System.Drawing.Point(3, 35)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(283, 33)
        Me.Label47.TabIndex = 39
        Me.Label47.Text = "Search Customer"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlCustInfo
        '
        Me.pnlCustInfo.Controls.Add(Me.TextBox1)
        Me.pnlCustInfo.Controls.Add(Me.Label98)
        Me.pnlCustInfo.Controls.Add(Me.txtEmail)
        Me.pnlCustInfo.Controls.Add(Me.txtBusiness)
        Me.pnlCustInfo.Controls.Add(Me.Label7)
        Me.pnlCustInfo.Controls.Add(Me.Label96)
        Me.pnlCustInfo.Controls.Add(Me.Button100)
        Me.pnlCustInfo.Controls.Add(Me.txtInfoZipcode)
        Me.pnlCustInfo.Controls.Add(Me.txtInfoPhone)
        Me.pnlCustInfo.Controls.Add(Me.Button153)
        Me.pnlCustInfo.Controls.Add(Me.btnDiffAdd)
        Me.pnlCustInfo.Controls.Add(Me.Label46)
        Me.pnlCustInfo.Controls.Add(Me.txtInfoLName)
        Me.pnlCustInfo.Controls.Add(Me.Label59)
        Me.pnlCustInfo.Controls.Add(Me.txtInfoFName)
        Me.pnlCustInfo.Controls.Add(Me.txtInfoNotes)
        Me.pnlCustInfo.Controls.Add(Me.Label60)
        Me.pnlCustInfo.Controls.Add(Me.Button146)
        Me.pnlCustInfo.Controls.Add(Me.Label62)
        Me.pnlCustInfo.Controls.Add(Me.cmbInfoState)
        Me.pnlCustInfo.Controls.Add(Me.txtInfoCity)
        Me.pnlCustInfo.Controls.Add(Me.txtInfoAdd2)
        Me.pnlCustInfo.Controls.Add(Me.Label63)
        Me.pnlCustInfo.Controls.Add(Me.Label64)
        Me.pnlCustInfo.Controls.Add(Me.Label65)
        Me.pnlCustInfo.Controls.Add(Me.Label66)
        Me.pnlCustInfo.Controls.Add(Me.Label67)
        Me.pnlCustInfo.Controls.Add(Me.txtInfoAdd1)
        Me.pnlCustInfo.Controls.Add(Me.Label61)
        Me.pnlCustInfo.ForeColor = System.Drawing.Color.Black
        Me.pnlCustInfo.Location = New System.Drawing.Point(317, 20)
        Me.pnlCustInfo.Name = "pnlCustInfo"
        Me.pnlCustInfo.Size = New System.Drawing.Size(666, 554)
        Me.pnlCustInfo.TabIndex = 45
        Me.pnlCustInfo.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(371, 263)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(143, 29)
        Me.TextBox1.TabIndex = 57
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label98.ForeColor = System.Drawing.Color.Black
        Me.Label98.Location = New System.Drawing.Point(371, 248)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(180, 16)
        Me.Label98.TabIndex = 56
        Me.Label98.Text = "Alternate Phone Number:"
        '
        'txtEmail
        '
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.ForeColor = System.Drawing.Color.Black
        Me.txtEmail.Location = New System.Drawing.Point(50, 315)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(305, 29)
        Me.txtEmail.TabIndex = 55
        '
        'txtBusiness
        '
        Me.txtBusiness.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBusiness.ForeColor = System.Drawing.Color.Black
        Me.txtBusiness.Location = New System.Drawing.Point(372, 314)
        Me.txtBusiness.Name = "txtBusiness"
        Me.txtBusiness.Size = New System.Drawing.Size(245, 29)
        Me.txtBusiness.TabIndex = 54
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(372, 299)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 16)
        Me.Label7.TabIndex = 53
        Me.Label7.Text = "Business Name:"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label96.ForeColor = System.Drawing.Color.Black
        Me.Label96.Location = New System.Drawing.Point(51, 300)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(51, 16)
        Me.Label96.TabIndex = 52
        Me.Label96.Text = "Email:"
        '
        'txtInfoZipcode
        '
        Me.txtInfoZipcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfoZipcode.ForeColor = System.Drawing.Color.Black
        Me.txtInfoZipcode.Location = New System.Drawing.Point(49, 264)
        Me.txtInfoZipcode.Name = "txtInfoZipcode"
        Me.txtInfoZipcode.Size = New System.Drawing.Size(127, 29)
        Me.txtInfoZipcode.TabIndex = 50
        '
        'txtInfoPhone
        '
        Me.txtInfoPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfoPhone.ForeColor = System.Drawing.Color.Black
        Me.txtInfoPhone.Location = New System.Drawing.Point(212, 264)
        Me.txtInfoPhone.Name = "txtInfoPhone"
        Me.txtInfoPhone.Size = New System.Drawing.Size(143, 29)
        Me.txtInfoPhone.TabIndex = 49
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(341, 93)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(86, 16)
        Me.Label46.TabIndex = 46
        Me.Label46.Text = "Last Name:"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtInfoLName
        '
        Me.txtInfoLName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfoLName.ForeColor = System.Drawing.Color.Black
        Me.txtInfoLName.Location = New System.Drawing.Point(343, 109)
        Me.txtInfoLName.Name = "txtInfoLName"
        Me.txtInfoLName.Size = New System.Drawing.Size(274, 29)
        Me.txtInfoLName.TabIndex = 2
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Black
        Me.Label59.Location = New System.Drawing.Point(50, 93)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(87, 16)
        Me.Label59.TabIndex = 44
        Me.Label59.Text = "First Name:"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtInfoFName
        '
        Me.txtInfoFName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfoFName.ForeColor = System.Drawing.Color.Black
        Me.txtInfoFName.Location = New System.Drawing.Point(50, 109)
        Me.txtInfoFName.Name = "txtInfoFName"
        Me.txtInfoFName.Size = New System.Drawing.Size(274, 29)
        Me.txtInfoFName.TabIndex = 1
        '
        'txtInfoNotes
        '
        Me.txtInfoNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfoNotes.ForeColor = System.Drawing.Color.Black
        Me.txtInfoNotes.Location = New System.Drawing.Point(50, 395)
        Me.txtInfoNotes.Multiline = True
        Me.txtInfoNotes.Name = "txtInfoNotes"
        Me.txtInfoNotes.Size = New System.Drawing.Size(567, 55)
        Me.txtInfoNotes.TabIndex = 9
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label60.ForeColor = System.Drawing.Color.Black
        Me.Label60.Location = New System.Drawing.Point(48, 373)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(136, 16)
        Me.Label60.TabIndex = 41
        Me.Label60.Text = "Notes / Directions:"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label62.ForeColor = System.Drawing.Color.Black
        Me.Label62.Location = New System.Drawing.Point(212, 249)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(114, 16)
        Me.Label62.TabIndex = 20
        Me.Label62.Text = "Phone Number:"
        '
        'cmbInfoState
        '
        Me.cmbInfoState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInfoState.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbInfoState.ForeColor = System.Drawing.Color.Black
        Me.cmbInfoState.FormattingEnabled = True
        Me.cmbInfoState.Items.AddRange(New Object() {"AL", "AK", "AR", "AZ", "CA", "CO", "CT", "DE", "DC", "FL", "GA", "HI", "IA", "ID", "IL", "IN", "KS", "KY", "LA", "MA", "MD", "ME", "MI", "MN", "MO", "MS", "MT", "NC", "ND", "NE", "NH", "NJ", "NM", "NV", "NY", "OH", "OK", "OR", "PA", "RI", "SC", "SD", "TN", "TX", "UT", "VT", "VA", "WA", "WV", "WI", "WY"})
        Me.cmbInfoState.Location = New System.Drawing.Point(490, 213)
        Me.cmbInfoState.Name = "cmbInfoState"
        Me.cmbInfoState.Size = New System.Drawing.Size(127, 32)
        Me.cmbInfoState.TabIndex = 6
        '
        'txtInfoCity
        '
        Me.txtInfoCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfoCity.ForeColor = System.Drawing.Color.Black
        Me.txtInfoCity.Location = New System.Drawing.Point(50, 213)
        Me.txtInfoCity.Name = "txtInfoCity"
        Me.txtInfoCity.Size = New System.Drawing.Size(426, 29)
        Me.txtInfoCity.TabIndex = 5
        '
        'txtInfoAdd2
        '
        Me.txtInfoAdd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfoAdd2.ForeColor = System.Drawing.Color.Black
        Me.txtInfoAdd2.Location = New System.Drawing.Point(490, 161)
        Me.txtInfoAdd2.Name = "txtInfoAdd2"
        Me.txtInfoAdd2.Size = New System.Drawing.Size(127, 29)
        Me.txtInfoAdd2.TabIndex = 4
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label63.ForeColor = System.Drawing.Color.Black
        Me.Label63.Location = New System.Drawing.Point(487, 145)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(54, 16)
        Me.Label63.TabIndex = 12
        Me.Label63.Text = "APT #:"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label64.ForeColor = System.Drawing.Color.Black
        Me.Label64.Location = New System.Drawing.Point(50, 249)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(69, 16)
        Me.Label64.TabIndex = 11
        Me.Label64.Text = "Zipcode:"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label65.ForeColor = System.Drawing.Color.Black
        Me.Label65.Location = New System.Drawing.Point(487, 197)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(48, 16)
        Me.Label65.TabIndex = 10
        Me.Label65.Text = "State:"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label66.ForeColor = System.Drawing.Color.Black
        Me.Label66.Location = New System.Drawing.Point(50, 197)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(38, 16)
        Me.Label66.TabIndex = 9
        Me.Label66.Text = "City:"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.Black
        Me.Label67.Location = New System.Drawing.Point(50, 145)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(115, 16)
        Me.Label67.TabIndex = 8
        Me.Label67.Text = "Street Address:"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtInfoAdd1
        '
        Me.txtInfoAdd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfoAdd1.ForeColor = System.Drawing.Color.Black
        Me.txtInfoAdd1.Location = New System.Drawing.Point(50, 161)
        Me.txtInfoAdd1.Name = "txtInfoAdd1"
        Me.txtInfoAdd1.Size = New System.Drawing.Size(426, 29)
        Me.txtInfoAdd1.TabIndex = 3
        '
        'Label61
        '
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label61.Location = New System.Drawing.Point(2, 23)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(662, 33)
        Me.Label61.TabIndex = 40
        Me.Label61.Text = "Customer Info"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlShow
        '
        Me.pnlShow.Controls.Add(Me.lblNone)
        Me.pnlShow.Controls.Add(Me.Label48)
        Me.pnlShow.Controls.Add(Me.Button141)
        Me.pnlShow.Controls.Add(Me.Button142)
        Me.pnlShow.Controls.Add(Me.pnlCustomers)
        Me.pnlShow.Location = New System.Drawing.Point(317, 21)
        Me.pnlShow.Name = "pnlShow"
        Me.pnlShow.Size = New System.Drawing.Size(666, 554)
        Me.pnlShow.TabIndex = 44
        Me.pnlShow.Visible = False
        '
        'lblNone
        '
        Me.lblNone.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNone.Location = New System.Drawing.Point(6, 261)
        Me.lblNone.Name = "lblNone"
        Me.lblNone.Size = New System.Drawing.Size(657, 23)
        Me.lblNone.TabIndex = 0
        Me.lblNone.Text = "No Customers Found"
        Me.lblNone.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNone.Visible = False
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label48.Location = New System.Drawing.Point(0, 35)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(663, 33)
        Me.Label48.TabIndex = 40
        Me.Label48.Text = "Select A Customer"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlCustomers
        '
        Me.pnlCustomers.Location = New System.Drawing.Point(3, 81)
        Me.pnlCustomers.Name = "pnlCustomers"
        Me.pnlCustomers.Size = New System.Drawing.Size(660, 413)
        Me.pnlCustomers.TabIndex = 22
        '
        'pnlAddressShow
        '
        Me.pnlAddressShow.Controls.Add(Me.Button147)
        Me.pnlAddressShow.Controls.Add(Me.Button148)
        Me.pnlAddressShow.Controls.Add(Me.Button149)
        Me.pnlAddressShow.Controls.Add(Me.Label68)
        Me.pnlAddressShow.Controls.Add(Me.pnlAddress)
        Me.pnlAddressShow.Controls.Add(Me.pnlBad)
        Me.pnlAddressShow.Location = New System.Drawing.Point(317, 20)
        Me.pnlAddressShow.Name = "pnlAddressShow"
        Me.pnlAddressShow.Size = New System.Drawing.Size(666, 555)
        Me.pnlAddressShow.TabIndex = 46
        Me.pnlAddressShow.Visible = False
        '
        'Label68
        '
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label68.Location = New System.Drawing.Point(3, 35)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(659, 33)
        Me.Label68.TabIndex = 40
        Me.Label68.Text = "Select An Address"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlAddress
        '
        Me.pnlAddress.Location = New System.Drawing.Point(127, 77)
        Me.pnlAddress.Name = "pnlAddress"
        Me.pnlAddress.Size = New System.Drawing.Size(412, 318)
        Me.pnlAddress.TabIndex = 22
        '
        'pnlBad
        '
        Me.pnlBad.Controls.Add(Me.Button150)
        Me.pnlBad.Controls.Add(Me.Button151)
        Me.pnlBad.Controls.Add(Me.Label69)
        Me.pnlBad.Controls.Add(Me.Label70)
        Me.pnlBad.Controls.Add(Me.lblReason)
        Me.pnlBad.Controls.Add(Me.Label71)
        Me.pnlBad.Controls.Add(Me.Button152)
        Me.pnlBad.Controls.Add(Me.Label72)
        Me.pnlBad.Location = New System.Drawing.Point(3, 77)
        Me.pnlBad.Name = "pnlBad"
        Me.pnlBad.Size = New System.Drawing.Size(659, 315)
        Me.pnlBad.TabIndex = 24
        Me.pnlBad.Visible = False
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.Black
        Me.Label69.Location = New System.Drawing.Point(109, 69)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(73, 20)
        Me.Label69.TabIndex = 30
        Me.Label69.Text = "Label10"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.Black
        Me.Label70.Location = New System.Drawing.Point(109, 49)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(63, 20)
        Me.Label70.TabIndex = 29
        Me.Label70.Text = "Label9"
        '
        'lblReason
        '
        Me.lblReason.AutoSize = True
        Me.lblReason.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReason.ForeColor = System.Drawing.Color.Black
        Me.lblReason.Location = New System.Drawing.Point(109, 130)
        Me.lblReason.Name = "lblReason"
        Me.lblReason.Size = New System.Drawing.Size(133, 20)
        Me.lblReason.TabIndex = 28
        Me.lblReason.Text = "reason goes here"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.Black
        Me.Label71.Location = New System.Drawing.Point(23, 127)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(80, 24)
        Me.Label71.TabIndex = 27
        Me.Label71.Text = "Reason:"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.Black
        Me.Label72.Location = New System.Drawing.Point(23, 20)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(320, 24)
        Me.Label72.TabIndex = 0
        Me.Label72.Text = "Delivery Not Available to this Address"
        '
        'pnlNewCustomer
        '
        Me.pnlNewCustomer.Controls.Add(Me.Button75)
        Me.pnlNewCustomer.Controls.Add(Me.btnCallerID)
        Me.pnlNewCustomer.Controls.Add(Me.TextBox2)
        Me.pnlNewCustomer.Controls.Add(Me.Label99)
        Me.pnlNewCustomer.Controls.Add(Me.TextBox3)
        Me.pnlNewCustomer.Controls.Add(Me.TextBox4)
        Me.pnlNewCustomer.Controls.Add(Me.Label111)
        Me.pnlNewCustomer.Controls.Add(Me.Label112)
        Me.pnlNewCustomer.Controls.Add(Me.txtPhone)
        Me.pnlNewCustomer.Controls.Add(Me.txtZipcode)
        Me.pnlNewCustomer.Controls.Add(Me.Button143)
        Me.pnlNewCustomer.Controls.Add(Me.Label58)
        Me.pnlNewCustomer.Controls.Add(Me.txtAddLName)
        Me.pnlNewCustomer.Controls.Add(Me.Label57)
        Me.pnlNewCustomer.Controls.Add(Me.txtAddFName)
        Me.pnlNewCustomer.Controls.Add(Me.txtAddressNotes)
        Me.pnlNewCustomer.Controls.Add(Me.Label56)
        Me.pnlNewCustomer.Controls.Add(Me.Label49)
        Me.pnlNewCustomer.Controls.Add(Me.Button145)
        Me.pnlNewCustomer.Controls.Add(Me.Label50)
        Me.pnlNewCustomer.Controls.Add(Me.cmbState)
        Me.pnlNewCustomer.Controls.Add(Me.txtCity)
        Me.pnlNewCustomer.Controls.Add(Me.txtAdd2)
        Me.pnlNewCustomer.Controls.Add(Me.Label51)
        Me.pnlNewCustomer.Controls.Add(Me.Label52)
        Me.pnlNewCustomer.Controls.Add(Me.Label53)
        Me.pnlNewCustomer.Controls.Add(Me.Label54)
        Me.pnlNewCustomer.Controls.Add(Me.Label55)
        Me.pnlNewCustomer.Controls.Add(Me.txtAdd1)
        Me.pnlNewCustomer.ForeColor = System.Drawing.Color.Black
        Me.pnlNewCustomer.Location = New System.Drawing.Point(317, 20)
        Me.pnlNewCustomer.Name = "pnlNewCustomer"
        Me.pnlNewCustomer.Size = New System.Drawing.Size(666, 554)
        Me.pnlNewCustomer.TabIndex = 41
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Location = New System.Drawing.Point(399, 264)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(143, 29)
        Me.TextBox2.TabIndex = 63
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label99.ForeColor = System.Drawing.Color.Black
        Me.Label99.Location = New System.Drawing.Point(399, 247)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(180, 16)
        Me.Label99.TabIndex = 62
        Me.Label99.Text = "Alternate Phone Number:"
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.Black
        Me.TextBox3.Location = New System.Drawing.Point(49, 316)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(305, 29)
        Me.TextBox3.TabIndex = 61
        '
        'TextBox4
        '
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.ForeColor = System.Drawing.Color.Black
        Me.TextBox4.Location = New System.Drawing.Point(400, 315)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(245, 29)
        Me.TextBox4.TabIndex = 60
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label111.ForeColor = System.Drawing.Color.Black
        Me.Label111.Location = New System.Drawing.Point(400, 298)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(120, 16)
        Me.Label111.TabIndex = 59
        Me.Label111.Text = "Business Name:"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label112.ForeColor = System.Drawing.Color.Black
        Me.Label112.Location = New System.Drawing.Point(50, 299)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(51, 16)
        Me.Label112.TabIndex = 58
        Me.Label112.Text = "Email:"
        '
        'txtPhone
        '
        Me.txtPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhone.ForeColor = System.Drawing.Color.Black
        Me.txtPhone.Location = New System.Drawing.Point(209, 264)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(177, 29)
        Me.txtPhone.TabIndex = 49
        '
        'txtZipcode
        '
        Me.txtZipcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZipcode.ForeColor = System.Drawing.Color.Black
        Me.txtZipcode.Location = New System.Drawing.Point(50, 265)
        Me.txtZipcode.Name = "txtZipcode"
        Me.txtZipcode.Size = New System.Drawing.Size(127, 29)
        Me.txtZipcode.TabIndex = 48
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Black
        Me.Label58.Location = New System.Drawing.Point(341, 91)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(86, 16)
        Me.Label58.TabIndex = 46
        Me.Label58.Text = "Last Name:"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtAddLName
        '
        Me.txtAddLName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddLName.ForeColor = System.Drawing.Color.Black
        Me.txtAddLName.Location = New System.Drawing.Point(343, 109)
        Me.txtAddLName.Name = "txtAddLName"
        Me.txtAddLName.Size = New System.Drawing.Size(274, 29)
        Me.txtAddLName.TabIndex = 2
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.Black
        Me.Label57.Location = New System.Drawing.Point(50, 91)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(87, 16)
        Me.Label57.TabIndex = 44
        Me.Label57.Text = "First Name:"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtAddFName
        '
        Me.txtAddFName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddFName.ForeColor = System.Drawing.Color.Black
        Me.txtAddFName.Location = New System.Drawing.Point(50, 109)
        Me.txtAddFName.Name = "txtAddFName"
        Me.txtAddFName.Size = New System.Drawing.Size(274, 29)
        Me.txtAddFName.TabIndex = 1
        '
        'txtAddressNotes
        '
        Me.txtAddressNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddressNotes.ForeColor = System.Drawing.Color.Black
        Me.txtAddressNotes.Location = New System.Drawing.Point(50, 392)
        Me.txtAddressNotes.Multiline = True
        Me.txtAddressNotes.Name = "txtAddressNotes"
        Me.txtAddressNotes.Size = New System.Drawing.Size(567, 58)
        Me.txtAddressNotes.TabIndex = 9
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Location = New System.Drawing.Point(47, 369)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(136, 16)
        Me.Label56.TabIndex = 41
        Me.Label56.Text = "Notes / Directions:"
        '
        'Label49
        '
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label49.Location = New System.Drawing.Point(2, 23)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(662, 33)
        Me.Label49.TabIndex = 40
        Me.Label49.Text = "New Customer"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(212, 247)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(114, 16)
        Me.Label50.TabIndex = 20
        Me.Label50.Text = "Phone Number:"
        '
        'cmbState
        '
        Me.cmbState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbState.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbState.ForeColor = System.Drawing.Color.Black
        Me.cmbState.FormattingEnabled = True
        Me.cmbState.Items.AddRange(New Object() {"AL", "AK", "AR", "AZ", "CA", "CO", "CT", "DE", "DC", "FL", "GA", "HI", "IA", "ID", "IL", "IN", "KS", "KY", "LA", "MA", "MD", "ME", "MI", "MN", "MO", "MS", "MT", "NC", "ND", "NE", "NH", "NJ", "NM", "NV", "NY", "OH", "OK", "OR", "PA", "RI", "SC", "SD", "TN", "TX", "UT", "VT", "VA", "WA", "WV", "WI", "WY"})
        Me.cmbState.Location = New System.Drawing.Point(490, 213)
        Me.cmbState.Name = "cmbState"
        Me.cmbState.Size = New System.Drawing.Size(127, 32)
        Me.cmbState.TabIndex = 6
        '
        'txtCity
        '
        Me.txtCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.ForeColor = System.Drawing.Color.Black
        Me.txtCity.Location = New System.Drawing.Point(50, 213)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(426, 29)
        Me.txtCity.TabIndex = 5
        '
        'txtAdd2
        '
        Me.txtAdd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdd2.ForeColor = System.Drawing.Color.Black
        Me.txtAdd2.Location = New System.Drawing.Point(490, 161)
        Me.txtAdd2.Name = "txtAdd2"
        Me.txtAdd2.Size = New System.Drawing.Size(127, 29)
        Me.txtAdd2.TabIndex = 4
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label51.ForeColor = System.Drawing.Color.Black
        Me.Label51.Location = New System.Drawing.Point(487, 143)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(54, 16)
        Me.Label51.TabIndex = 12
        Me.Label51.Text = "APT #:"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label52.ForeColor = System.Drawing.Color.Black
        Me.Label52.Location = New System.Drawing.Point(50, 247)
        Me.Label52.Name = "Label52"
    End Sub

End Class
