Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label36.Location = New System.Drawing.Point(347, 514)
        Label36.Name = "Label36"
        Label36.Size = New System.Drawing.Size(54, 20)
        Label36.TabIndex = 45
        Label36.Text = "Term:"
        '
        'Label35
        '
        Label35.AutoSize = True
        Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label35.Location = New System.Drawing.Point(347, 480)
        Label35.Name = "Label35"
        Label35.Size = New System.Drawing.Size(92, 20)
        Label35.TabIndex = 44
        Label35.Text = "Employee:"
        '
        'lblTime
        '
        lblTime.AutoSize = True
        lblTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblTime.Location = New System.Drawing.Point(520, 140)
        lblTime.Name = "lblTime"
        lblTime.Size = New System.Drawing.Size(144, 31)
        lblTime.TabIndex = 40
        lblTime.Text = "Invoice ID:"
        '
        'lblDate
        '
        lblDate.AutoSize = True
        lblDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblDate.Location = New System.Drawing.Point(520, 106)
        lblDate.Name = "lblDate"
        lblDate.Size = New System.Drawing.Size(144, 31)
        lblDate.TabIndex = 39
        lblDate.Text = "Invoice ID:"
        '
        'Label34
        '
        Label34.AutoSize = True
        Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label34.Location = New System.Drawing.Point(347, 140)
        Label34.Name = "Label34"
        Label34.Size = New System.Drawing.Size(169, 31)
        Label34.TabIndex = 38
        Label34.Text = "Order Time:"
        '
        'Label30
        '
        Label30.AutoSize = True
        Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label30.Location = New System.Drawing.Point(347, 106)
        Label30.Name = "Label30"
        Label30.Size = New System.Drawing.Size(167, 31)
        Label30.TabIndex = 37
        Label30.Text = "Order Date:"
        '
        'lblCustomerAdd2
        '
        lblCustomerAdd2.AutoSize = True
        lblCustomerAdd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblCustomerAdd2.Location = New System.Drawing.Point(520, 276)
        lblCustomerAdd2.Name = "lblCustomerAdd2"
        lblCustomerAdd2.Size = New System.Drawing.Size(144, 31)
        lblCustomerAdd2.TabIndex = 36
        lblCustomerAdd2.Text = "Invoice ID:"
        '
        'lblGiftcard
        '
        lblGiftcard.AutoSize = True
        lblGiftcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblGiftcard.Location = New System.Drawing.Point(579, 398)
        lblGiftcard.Name = "lblGiftcard"
        lblGiftcard.Size = New System.Drawing.Size(84, 20)
        lblGiftcard.TabIndex = 34
        lblGiftcard.Text = "Invoice ID:"
        '
        'lblCheck
        '
        lblCheck.AutoSize = True
        lblCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblCheck.Location = New System.Drawing.Point(579, 376)
        lblCheck.Name = "lblCheck"
        lblCheck.Size = New System.Drawing.Size(84, 20)
        lblCheck.TabIndex = 33
        lblCheck.Text = "Invoice ID:"
        '
        'lblCredit
        '
        lblCredit.AutoSize = True
        lblCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblCredit.Location = New System.Drawing.Point(579, 354)
        lblCredit.Name = "lblCredit"
        lblCredit.Size = New System.Drawing.Size(84, 20)
        lblCredit.TabIndex = 32
        lblCredit.Text = "Invoice ID:"
        '
        'lblCash
        '
        lblCash.AutoSize = True
        lblCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblCash.Location = New System.Drawing.Point(579, 332)
        lblCash.Name = "lblCash"
        lblCash.Size = New System.Drawing.Size(84, 20)
        lblCash.TabIndex = 31
        lblCash.Text = "Invoice ID:"
        '
        'lblGrandTotal
        '
        lblGrandTotal.AutoSize = True
        lblGrandTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblGrandTotal.Location = New System.Drawing.Point(579, 310)
        lblGrandTotal.Name = "lblGrandTotal"
        lblGrandTotal.Size = New System.Drawing.Size(84, 20)
        lblGrandTotal.TabIndex = 30
        lblGrandTotal.Text = "Invoice ID:"
        '
        'Label33
        '
        Label33.AutoSize = True
        Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label33.Location = New System.Drawing.Point(347, 398)
        Label33.Name = "Label33"
        Label33.Size = New System.Drawing.Size(148, 20)
        Label33.TabIndex = 29
        Label33.Text = "Gift Card Tender:"
        '
        'Label32
        '
        Label32.AutoSize = True
        Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label32.Location = New System.Drawing.Point(347, 376)
        Label32.Name = "Label32"
        Label32.Size = New System.Drawing.Size(125, 20)
        Label32.TabIndex = 28
        Label32.Text = "Check Tender:"
        '
        'Label31
        '
        Label31.AutoSize = True
        Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label31.Location = New System.Drawing.Point(347, 354)
        Label31.Name = "Label31"
        Label31.Size = New System.Drawing.Size(123, 20)
        Label31.TabIndex = 27
        Label31.Text = "Credit Tender:"
        '
        'lbl
        '
        lbl.AutoSize = True
        lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl.Location = New System.Drawing.Point(347, 332)
        lbl.Name = "lbl"
        lbl.Size = New System.Drawing.Size(116, 20)
        lbl.TabIndex = 26
        lbl.Text = "Cash Tender:"
        '
        'Label29
        '
        Label29.AutoSize = True
        Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label29.Location = New System.Drawing.Point(347, 310)
        Label29.Name = "Label29"
        Label29.Size = New System.Drawing.Size(109, 20)
        Label29.TabIndex = 25
        Label29.Text = "Grand Total:"
        '
        'lblPhone
        '
        lblPhone.AutoSize = True
        lblPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblPhone.Location = New System.Drawing.Point(520, 208)
        lblPhone.Name = "lblPhone"
        lblPhone.Size = New System.Drawing.Size(144, 31)
        lblPhone.TabIndex = 24
        lblPhone.Text = "Invoice ID:"
        '
        'Label27
        '
        Label27.AutoSize = True
        Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label27.Location = New System.Drawing.Point(347, 208)
        Label27.Name = "Label27"
        Label27.Size = New System.Drawing.Size(106, 31)
        Label27.TabIndex = 23
        Label27.Text = "Phone:"
        '
        'lblCustomerAdd
        '
        lblCustomerAdd.AutoSize = True
        lblCustomerAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblCustomerAdd.Location = New System.Drawing.Point(520, 242)
        lblCustomerAdd.Name = "lblCustomerAdd"
        lblCustomerAdd.Size = New System.Drawing.Size(144, 31)
        lblCustomerAdd.TabIndex = 22
        lblCustomerAdd.Text = "Invoice ID:"
        '
        'lblCustomerName
        '
        lblCustomerName.AutoSize = True
        lblCustomerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblCustomerName.Location = New System.Drawing.Point(520, 174)
        lblCustomerName.Name = "lblCustomerName"
        lblCustomerName.Size = New System.Drawing.Size(144, 31)
        lblCustomerName.TabIndex = 21
        lblCustomerName.Text = "Invoice ID:"
        '
        'lblInvoiceID
        '
        lblInvoiceID.AutoSize = True
        lblInvoiceID.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblInvoiceID.Location = New System.Drawing.Point(520, 72)
        lblInvoiceID.Name = "lblInvoiceID"
        lblInvoiceID.Size = New System.Drawing.Size(144, 31)
        lblInvoiceID.TabIndex = 20
        lblInvoiceID.Text = "Invoice ID:"
        '
        'Label26
        '
        Label26.AutoSize = True
        Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label26.Location = New System.Drawing.Point(347, 242)
        Label26.Name = "Label26"
        Label26.Size = New System.Drawing.Size(130, 31)
        Label26.TabIndex = 19
        Label26.Text = "Address:"
        '
        'Label23
        '
        Label23.AutoSize = True
        Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label23.Location = New System.Drawing.Point(347, 174)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(149, 31)
        Label23.TabIndex = 18
        Label23.Text = "Customer:"
        '
        'Label21
        '
        Label21.AutoSize = True
        Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label21.Location = New System.Drawing.Point(347, 72)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(155, 31)
        Label21.TabIndex = 17
        Label21.Text = "Invoice ID:"
        '
        'dgvTrans
        '
        dgvTrans.AllowUserToAddRows = False
        dgvTrans.AllowUserToDeleteRows = False
        dgvTrans.AllowUserToResizeColumns = False
        dgvTrans.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Maroon
        dgvTrans.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        dgvTrans.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        dgvTrans.BackgroundColor = System.Drawing.Color.White
        dgvTrans.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        dgvTrans.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        dgvTrans.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        dgvTrans.DefaultCellStyle = DataGridViewCellStyle15
        dgvTrans.EnableHeadersVisualStyles = False
        dgvTrans.GridColor = System.Drawing.Color.Black
        dgvTrans.Location = New System.Drawing.Point(0, 73)
        dgvTrans.MultiSelect = False
        dgvTrans.Name = "dgvTrans"
        dgvTrans.ReadOnly = True
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        dgvTrans.RowHeadersDefaultCellStyle = DataGridViewCellStyle16
        dgvTrans.RowHeadersVisible = False
        dgvTrans.ScrollBars = System.Windows.Forms.ScrollBars.None
        dgvTrans.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        dgvTrans.ShowCellErrors = False
        dgvTrans.Size = New System.Drawing.Size(289, 596)
        dgvTrans.TabIndex = 10
        '
        'Label19
        '
        Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Label19.Location = New System.Drawing.Point(0, 0)
        Label19.Name = "Label19"
        Label19.Size = New System.Drawing.Size(1018, 70)
        Label19.TabIndex = 9
        Label19.Text = "Transaction Detail"
        Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlView
        '
        pnlView.Controls.Add(pnlSearch)
        pnlView.Controls.Add(btnSearch)
        pnlView.Controls.Add(btnViewTransaction)
        pnlView.Controls.Add(Button8)
        pnlView.Controls.Add(Button10)
        pnlView.Controls.Add(Button7)
        pnlView.Controls.Add(Label20)
        pnlView.Controls.Add(dgvVoid)
        pnlView.Location = New System.Drawing.Point(0, 0)
        pnlView.Name = "pnlView"
        pnlView.Size = New System.Drawing.Size(1018, 669)
        pnlView.TabIndex = 4
        pnlView.Visible = False
        '
        'pnlSearch
        '
        pnlSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        pnlSearch.Controls.Add(cmbEndDate)
        pnlSearch.Controls.Add(cmbBegDate)
        pnlSearch.Controls.Add(Label28)
        pnlSearch.Controls.Add(Label16)
        pnlSearch.Controls.Add(cmbSearchEmp)
        pnlSearch.Controls.Add(Label17)
        pnlSearch.Controls.Add(Label18)
        pnlSearch.Controls.Add(GroupBox3)
        pnlSearch.Controls.Add(GroupBox6)
        pnlSearch.Controls.Add(GroupBox7)
        pnlSearch.Controls.Add(txtSearchLName)
        pnlSearch.Controls.Add(Label22)
        pnlSearch.Controls.Add(txtSearchFName)
        pnlSearch.Controls.Add(Label24)
        pnlSearch.Controls.Add(txtSearchInvoice)
        pnlSearch.Controls.Add(Label25)
        pnlSearch.Controls.Add(btnSearchTransactions)
        pnlSearch.Location = New System.Drawing.Point(0, 73)
        pnlSearch.Name = "pnlSearch"
        pnlSearch.Size = New System.Drawing.Size(1018, 503)
        pnlSearch.TabIndex = 38
        pnlSearch.Visible = False
        '
        'cmbEndDate
        '
        cmbEndDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbEndDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        cmbEndDate.Location = New System.Drawing.Point(18, 131)
        cmbEndDate.Name = "cmbEndDate"
        cmbEndDate.Size = New System.Drawing.Size(366, 31)
        cmbEndDate.TabIndex = 39
        '
        'cmbBegDate
        '
        cmbBegDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbBegDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        cmbBegDate.Location = New System.Drawing.Point(18, 66)
        cmbBegDate.Name = "cmbBegDate"
        cmbBegDate.Size = New System.Drawing.Size(366, 31)
        cmbBegDate.TabIndex = 38
        '
        'Label28
        '
        Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Label28.Location = New System.Drawing.Point(-1, 2)
        Label28.Name = "Label28"
        Label28.Size = New System.Drawing.Size(978, 33)
        Label28.TabIndex = 36
        Label28.Text = "Search Criteria"
        Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label16.Location = New System.Drawing.Point(14, 175)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(187, 23)
        Label16.TabIndex = 35
        Label16.Text = "Employee"
        Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSearchEmp
        '
        cmbSearchEmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbSearchEmp.FormatString = "d"
        cmbSearchEmp.FormattingEnabled = True
        cmbSearchEmp.Location = New System.Drawing.Point(18, 201)
        cmbSearchEmp.Name = "cmbSearchEmp"
        cmbSearchEmp.Size = New System.Drawing.Size(366, 37)
        cmbSearchEmp.TabIndex = 34
        '
        'Label17
        '
        Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label17.Location = New System.Drawing.Point(14, 109)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(187, 23)
        Label17.TabIndex = 33
        Label17.Text = "Ending Date"
        Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label18.Location = New System.Drawing.Point(14, 43)
        Label18.Name = "Label18"
        Label18.Size = New System.Drawing.Size(187, 23)
        Label18.TabIndex = 31
        Label18.Text = "Beginning Date"
        Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        GroupBox3.Controls.Add(chkDrive)
        GroupBox3.Controls.Add(chkToGo)
        GroupBox3.Controls.Add(chkForHere)
        GroupBox3.Controls.Add(chkDeposits)
        GroupBox3.Controls.Add(chkMethodPay)
        GroupBox3.Controls.Add(chkMethodBar)
        GroupBox3.Controls.Add(chkMethodTable)
        GroupBox3.Controls.Add(chkMethodDelivery)
        GroupBox3.Controls.Add(chkMethodTakeout)
        GroupBox3.Controls.Add(chkMethodDineIn)
        GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox3.Location = New System.Drawing.Point(390, 222)
        GroupBox3.Name = "GroupBox3"
        GroupBox3.Size = New System.Drawing.Size(579, 112)
        GroupBox3.TabIndex = 29
        GroupBox3.TabStop = False
        GroupBox3.Text = "Order Method"
        '
        'chkDrive
        '
        chkDrive.AutoSize = True
        chkDrive.Checked = True
        chkDrive.CheckState = System.Windows.Forms.CheckState.Checked
        chkDrive.Location = New System.Drawing.Point(426, 23)
        chkDrive.Name = "chkDrive"
        chkDrive.Size = New System.Drawing.Size(110, 24)
        chkDrive.TabIndex = 9
        chkDrive.Text = "Drive Thru"
        chkDrive.UseVisualStyleBackColor = True
        '
        'chkToGo
        '
        chkToGo.AutoSize = True
        chkToGo.Checked = True
        chkToGo.CheckState = System.Windows.Forms.CheckState.Checked
        chkToGo.Location = New System.Drawing.Point(306, 85)
        chkToGo.Name = "chkToGo"
        chkToGo.Size = New System.Drawing.Size(77, 24)
        chkToGo.TabIndex = 8
        chkToGo.Text = "To Go"
        chkToGo.UseVisualStyleBackColor = True
        '
        'chkForHere
        '
        chkForHere.AutoSize = True
        chkForHere.Checked = True
        chkForHere.CheckState = System.Windows.Forms.CheckState.Checked
        chkForHere.Location = New System.Drawing.Point(306, 55)
        chkForHere.Name = "chkForHere"
        chkForHere.Size = New System.Drawing.Size(99, 24)
        chkForHere.TabIndex = 7
        chkForHere.Text = "For Here"
        chkForHere.UseVisualStyleBackColor = True
        '
        'chkDeposits
        '
        chkDeposits.AutoSize = True
        chkDeposits.Checked = True
        chkDeposits.CheckState = System.Windows.Forms.CheckState.Checked
        chkDeposits.Location = New System.Drawing.Point(306, 24)
        chkDeposits.Name = "chkDeposits"
        chkDeposits.Size = New System.Drawing.Size(99, 24)
        chkDeposits.TabIndex = 6
        chkDeposits.Text = "Deposits"
        chkDeposits.UseVisualStyleBackColor = True
        '
        'chkMethodPay
        '
        chkMethodPay.AutoSize = True
        chkMethodPay.Checked = True
        chkMethodPay.CheckState = System.Windows.Forms.CheckState.Checked
        chkMethodPay.Location = New System.Drawing.Point(140, 85)
        chkMethodPay.Name = "chkMethodPay"
        chkMethodPay.Size = New System.Drawing.Size(156, 24)
        chkMethodPay.TabIndex = 5
        chkMethodPay.Text = "Pay In / Pay Out"
        chkMethodPay.UseVisualStyleBackColor = True
        '
        'chkMethodBar
        '
        chkMethodBar.AutoSize = True
        chkMethodBar.Checked = True
        chkMethodBar.CheckState = System.Windows.Forms.CheckState.Checked
        chkMethodBar.Location = New System.Drawing.Point(6, 85)
        chkMethodBar.Name = "chkMethodBar"
        chkMethodBar.Size = New System.Drawing.Size(106, 24)
        chkMethodBar.TabIndex = 4
        chkMethodBar.Text = "Bar Order"
        chkMethodBar.UseVisualStyleBackColor = True
        '
        'chkMethodTable
        '
        chkMethodTable.AutoSize = True
        chkMethodTable.Checked = True
        chkMethodTable.CheckState = System.Windows.Forms.CheckState.Checked
        chkMethodTable.Location = New System.Drawing.Point(140, 55)
        chkMethodTable.Name = "chkMethodTable"
        chkMethodTable.Size = New System.Drawing.Size(136, 24)
        chkMethodTable.TabIndex = 3
        chkMethodTable.Text = "Table Service"
        chkMethodTable.UseVisualStyleBackColor = True
        '
        'chkMethodDelivery
        '
        chkMethodDelivery.AutoSize = True
        chkMethodDelivery.Checked = True
        chkMethodDelivery.CheckState = System.Windows.Forms.CheckState.Checked
        chkMethodDelivery.Location = New System.Drawing.Point(6, 55)
        chkMethodDelivery.Name = "chkMethodDelivery"
        chkMethodDelivery.Size = New System.Drawing.Size(91, 24)
        chkMethodDelivery.TabIndex = 2
        chkMethodDelivery.Text = "Delivery"
        chkMethodDelivery.UseVisualStyleBackColor = True
        '
        'chkMethodTakeout
        '
        chkMethodTakeout.AutoSize = True
        chkMethodTakeout.Checked = True
        chkMethodTakeout.CheckState = System.Windows.Forms.CheckState.Checked
        chkMethodTakeout.Location = New System.Drawing.Point(140, 25)
        chkMethodTakeout.Name = "chkMethodTakeout"
        chkMethodTakeout.Size = New System.Drawing.Size(93, 24)
        chkMethodTakeout.TabIndex = 1
        chkMethodTakeout.Text = "Takeout"
        chkMethodTakeout.UseVisualStyleBackColor = True
        '
        'chkMethodDineIn
        '
        chkMethodDineIn.AutoSize = True
        chkMethodDineIn.Checked = True
        chkMethodDineIn.CheckState = System.Windows.Forms.CheckState.Checked
        chkMethodDineIn.Location = New System.Drawing.Point(6, 25)
        chkMethodDineIn.Name = "chkMethodDineIn"
        chkMethodDineIn.Size = New System.Drawing.Size(86, 24)
        chkMethodDineIn.TabIndex = 0
        chkMethodDineIn.Text = "Dine In"
        chkMethodDineIn.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        GroupBox6.Controls.Add(chkStatusVoided)
        GroupBox6.Controls.Add(chkStatusFailed)
        GroupBox6.Controls.Add(chkStatusPending)
        GroupBox6.Controls.Add(chkStatusCancelled)
        GroupBox6.Controls.Add(chkStatusCompleted)
        GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox6.Location = New System.Drawing.Point(390, 107)
        GroupBox6.Name = "GroupBox6"
        GroupBox6.Size = New System.Drawing.Size(366, 111)
        GroupBox6.TabIndex = 28
        GroupBox6.TabStop = False
        GroupBox6.Text = "Order Status"
        '
        'chkStatusVoided
        '
        chkStatusVoided.AutoSize = True
        chkStatusVoided.Checked = True
        chkStatusVoided.CheckState = System.Windows.Forms.CheckState.Checked
        chkStatusVoided.Location = New System.Drawing.Point(6, 85)
        chkStatusVoided.Name = "chkStatusVoided"
        chkStatusVoided.Size = New System.Drawing.Size(84, 24)
        chkStatusVoided.TabIndex = 4
        chkStatusVoided.Text = "Voided"
        chkStatusVoided.UseVisualStyleBackColor = True
        '
        'chkStatusFailed
        '
        chkStatusFailed.AutoSize = True
        chkStatusFailed.Checked = True
        chkStatusFailed.CheckState = System.Windows.Forms.CheckState.Checked
        chkStatusFailed.Location = New System.Drawing.Point(140, 55)
        chkStatusFailed.Name = "chkStatusFailed"
        chkStatusFailed.Size = New System.Drawing.Size(77, 24)
        chkStatusFailed.TabIndex = 3
        chkStatusFailed.Text = "Failed"
        chkStatusFailed.UseVisualStyleBackColor = True
        '
        'chkStatusPending
        '
        chkStatusPending.AutoSize = True
        chkStatusPending.Checked = True
        chkStatusPending.CheckState = System.Windows.Forms.CheckState.Checked
        chkStatusPending.Location = New System.Drawing.Point(6, 55)
        chkStatusPending.Name = "chkStatusPending"
        chkStatusPending.Size = New System.Drawing.Size(93, 24)
        chkStatusPending.TabIndex = 2
        chkStatusPending.Text = "Pending"
        chkStatusPending.UseVisualStyleBackColor = True
        '
        'chkStatusCancelled
        '
        chkStatusCancelled.AutoSize = True
        chkStatusCancelled.Checked = True
        chkStatusCancelled.CheckState = System.Windows.Forms.CheckState.Checked
        chkStatusCancelled.Location = New System.Drawing.Point(140, 25)
        chkStatusCancelled.Name = "chkStatusCancelled"
        chkStatusCancelled.Size = New System.Drawing.Size(107, 24)
        chkStatusCancelled.TabIndex = 1
        chkStatusCancelled.Text = "Cancelled"
        chkStatusCancelled.UseVisualStyleBackColor = True
        '
        'chkStatusCompleted
        '
        chkStatusCompleted.AutoSize = True
        chkStatusCompleted.Checked = True
        chkStatusCompleted.CheckState = System.Windows.Forms.CheckState.Checked
        chkStatusCompleted.Location = New System.Drawing.Point(6, 25)
        chkStatusCompleted.Name = "chkStatusCompleted"
        chkStatusCompleted.Size = New System.Drawing.Size(114, 24)
        chkStatusCompleted.TabIndex = 0
        chkStatusCompleted.Text = "Completed"
        chkStatusCompleted.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        GroupBox7.Controls.Add(chkOnline)
        GroupBox7.Controls.Add(chkInStore)
        GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox7.Location = New System.Drawing.Point(390, 43)
        GroupBox7.Name = "GroupBox7"
        GroupBox7.Size = New System.Drawing.Size(366, 58)
        GroupBox7.TabIndex = 27
        GroupBox7.TabStop = False
        GroupBox7.Text = "Order Location"
        '
        'chkOnline
        '
        chkOnline.AutoSize = True
        chkOnline.Checked = True
        chkOnline.CheckState = System.Windows.Forms.CheckState.Checked
        chkOnline.Location = New System.Drawing.Point(126, 25)
        chkOnline.Name = "chkOnline"
        chkOnline.Size = New System.Drawing.Size(79, 24)
        chkOnline.TabIndex = 1
        chkOnline.Text = "Online"
        chkOnline.UseVisualStyleBackColor = True
        '
        'chkInStore
        '
        chkInStore.AutoSize = True
        chkInStore.Checked = True
        chkInStore.CheckState = System.Windows.Forms.CheckState.Checked
        chkInStore.Location = New System.Drawing.Point(6, 25)
        chkInStore.Name = "chkInStore"
        chkInStore.Size = New System.Drawing.Size(93, 24)
        chkInStore.TabIndex = 0
        chkInStore.Text = "In Store"
        chkInStore.UseVisualStyleBackColor = True
        '
        'txtSearchLName
        '
        txtSearchLName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtSearchLName.Location = New System.Drawing.Point(207, 308)
        txtSearchLName.Name = "txtSearchLName"
        txtSearchLName.Size = New System.Drawing.Size(177, 26)
        txtSearchLName.TabIndex = 26
        '
        'Label22
        '
        Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label22.Location = New System.Drawing.Point(14, 310)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(187, 23)
        Label22.TabIndex = 25
        Label22.Text = "Customer Last Name:"
        Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSearchFName
        '
        txtSearchFName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtSearchFName.Location = New System.Drawing.Point(207, 276)
        txtSearchFName.Name = "txtSearchFName"
        txtSearchFName.Size = New System.Drawing.Size(177, 26)
        txtSearchFName.TabIndex = 24
        '
        'Label24
        '
        Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label24.Location = New System.Drawing.Point(14, 278)
        Label24.Name = "Label24"
        Label24.Size = New System.Drawing.Size(187, 23)
        Label24.TabIndex = 23
        Label24.Text = "Customer First Name:"
        Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSearchInvoice
        '
        txtSearchInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtSearchInvoice.Location = New System.Drawing.Point(207, 244)
        txtSearchInvoice.Name = "txtSearchInvoice"
        txtSearchInvoice.Size = New System.Drawing.Size(177, 26)
        txtSearchInvoice.TabIndex = 22
        '
        'Label25
        '
        Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label25.Location = New System.Drawing.Point(1, 247)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(211, 23)
        Label25.TabIndex = 21
        Label25.Text = "Invoice ID / Order ID:"
        Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Label20.Location = New System.Drawing.Point(0, 0)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(1018, 73)
        Label20.TabIndex = 32
        Label20.Text = "View Transactions"
        Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvVoid
        '
        dgvVoid.AllowUserToAddRows = False
        dgvVoid.AllowUserToDeleteRows = False
        dgvVoid.AllowUserToResizeColumns = False
        dgvVoid.AllowUserToResizeRows = False
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.Color.Black
        dgvVoid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        dgvVoid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        dgvVoid.BackgroundColor = System.Drawing.Color.White
        dgvVoid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        dgvVoid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        dgvVoid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        dgvVoid.DefaultCellStyle = DataGridViewCellStyle19
        dgvVoid.EnableHeadersVisualStyles = False
        dgvVoid.GridColor = System.Drawing.Color.Black
        dgvVoid.Location = New System.Drawing.Point(0, 73)
        dgvVoid.MultiSelect = False
        dgvVoid.Name = "dgvVoid"
        dgvVoid.ReadOnly = True
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        dgvVoid.RowHeadersDefaultCellStyle = DataGridViewCellStyle20
        dgvVoid.RowHeadersVisible = False
        dgvVoid.ScrollBars = System.Windows.Forms.ScrollBars.None
        dgvVoid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        dgvVoid.ShowCellErrors = False
        dgvVoid.Size = New System.Drawing.Size(972, 503)
        dgvVoid.TabIndex = 27
        '
        'pnlTips
        '
        pnlTips.Controls.Add(btnShowCredit)
        pnlTips.Controls.Add(btnShowGift)
        pnlTips.Controls.Add(btnVoidCredit)
        pnlTips.Controls.Add(btnReprint)
        pnlTips.Controls.Add(Button2)
        pnlTips.Controls.Add(Button144)
        pnlTips.Controls.Add(Button173)
        pnlTips.Controls.Add(pnlTipAmount)
        pnlTips.Controls.Add(btnAddTip)
        pnlTips.Controls.Add(Label87)
        pnlTips.Controls.Add(dgvUntipped)
        pnlTips.Location = New System.Drawing.Point(0, 0)
        pnlTips.Name = "pnlTips"
        pnlTips.Size = New System.Drawing.Size(1018, 669)
        pnlTips.TabIndex = 12
        pnlTips.Visible = False
        '
        'pnlTipAmount
        '
        pnlTipAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        pnlTipAmount.Controls.Add(btnSumbitTip)
        pnlTipAmount.Controls.Add(FlowLayoutPanel17)
        pnlTipAmount.Controls.Add(lblTip)
        pnlTipAmount.Controls.Add(lblBase)
        pnlTipAmount.Controls.Add(lblTransID)
        pnlTipAmount.Location = New System.Drawing.Point(329, 154)
        pnlTipAmount.Name = "pnlTipAmount"
        pnlTipAmount.Size = New System.Drawing.Size(360, 360)
        pnlTipAmount.TabIndex = 30
        pnlTipAmount.Tag = "boxBG"
        pnlTipAmount.Visible = False
        '
        'FlowLayoutPanel17
        '
        FlowLayoutPanel17.BackColor = System.Drawing.Color.White
        FlowLayoutPanel17.Controls.Add(txtTipAmount)
        FlowLayoutPanel17.Controls.Add(Button191)
        FlowLayoutPanel17.Controls.Add(Button192)
        FlowLayoutPanel17.Controls.Add(Button193)
        FlowLayoutPanel17.Controls.Add(Button194)
        FlowLayoutPanel17.Controls.Add(Button195)
        FlowLayoutPanel17.Controls.Add(Button196)
        FlowLayoutPanel17.Controls.Add(Button197)
        FlowLayoutPanel17.Controls.Add(Button198)
        FlowLayoutPanel17.Controls.Add(Button199)
        FlowLayoutPanel17.Controls.Add(Button200)
        FlowLayoutPanel17.Controls.Add(Button201)
        FlowLayoutPanel17.Controls.Add(Button202)
        FlowLayoutPanel17.Location = New System.Drawing.Point(21, 90)
        FlowLayoutPanel17.Name = "FlowLayoutPanel17"
        FlowLayoutPanel17.Size = New System.Drawing.Size(200, 272)
        FlowLayoutPanel17.TabIndex = 15
        '
        'txtTipAmount
        '
        txtTipAmount.Location = New System.Drawing.Point(3, 3)
        txtTipAmount.Name = "txtTipAmount"
        txtTipAmount.Size = New System.Drawing.Size(174, 20)
        txtTipAmount.TabIndex = 0
        '
        'lblTip
        '
        lblTip.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblTip.Location = New System.Drawing.Point(0, 50)
        lblTip.Name = "lblTip"
        lblTip.Size = New System.Drawing.Size(219, 45)
        lblTip.TabIndex = 2
        lblTip.Text = "Enter Tip Amount"
        lblTip.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBase
        '
        lblBase.AutoSize = True
        lblBase.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblBase.Location = New System.Drawing.Point(3, 30)
        lblBase.Name = "lblBase"
        lblBase.Size = New System.Drawing.Size(140, 24)
        lblBase.TabIndex = 1
        lblBase.Text = "Base Amount:"
        '
        'lblTransID
        '
        lblTransID.AutoSize = True
        lblTransID.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblTransID.Location = New System.Drawing.Point(3, 3)
        lblTransID.Name = "lblTransID"
        lblTransID.Size = New System.Drawing.Size(82, 24)
        lblTransID.TabIndex = 0
        lblTransID.Text = "TransID"
        '
        'Label87
        '
        Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label87.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Label87.Location = New System.Drawing.Point(0, 0)
        Label87.Name = "Label87"
        Label87.Size = New System.Drawing.Size(1018, 93)
        Label87.TabIndex = 27
        Label87.Text = "Add Tips to Transactions"
        Label87.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvUntipped
        '
        dgvUntipped.AllowUserToAddRows = False
        dgvUntipped.AllowUserToDeleteRows = False
        dgvUntipped.AllowUserToResizeColumns = False
        dgvUntipped.AllowUserToResizeRows = False
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.Color.Black
        dgvUntipped.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle21
        dgvUntipped.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        dgvUntipped.BackgroundColor = System.Drawing.Color.White
        dgvUntipped.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        dgvUntipped.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        dgvUntipped.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        dgvUntipped.DefaultCellStyle = DataGridViewCellStyle23
        dgvUntipped.EnableHeadersVisualStyles = False
        dgvUntipped.GridColor = System.Drawing.Color.Black
        dgvUntipped.Location = New System.Drawing.Point(0, 93)
        dgvUntipped.MultiSelect = False
        dgvUntipped.Name = "dgvUntipped"
        dgvUntipped.ReadOnly = True
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        dgvUntipped.RowHeadersDefaultCellStyle = DataGridViewCellStyle24
        dgvUntipped.RowHeadersVisible = False
        dgvUntipped.ScrollBars = System.Windows.Forms.ScrollBars.None
        dgvUntipped.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        dgvUntipped.ShowCellErrors = False
        dgvUntipped.Size = New System.Drawing.Size(972, 483)
        dgvUntipped.TabIndex = 26
        '
        'pnlCreditRefund
        '
        pnlCreditRefund.Controls.Add(pnlSwipe)
        pnlCreditRefund.Controls.Add(pnlManualBtn)
        pnlCreditRefund.Controls.Add(pnlPCCharge)
        pnlCreditRefund.Location = New System.Drawing.Point(0, 0)
        pnlCreditRefund.Name = "pnlCreditRefund"
        pnlCreditRefund.Size = New System.Drawing.Size(1000, 635)
        pnlCreditRefund.TabIndex = 13
        pnlCreditRefund.Visible = False
        '
        'pnlSwipe
        '
        pnlSwipe.Controls.Add(PictureBox2)
        pnlSwipe.Controls.Add(lblSwipe)
        pnlSwipe.Location = New System.Drawing.Point(318, 140)
        pnlSwipe.Name = "pnlSwipe"
        pnlSwipe.Size = New System.Drawing.Size(365, 268)
        pnlSwipe.TabIndex = 0
        '
        'lblSwipe
        '
        lblSwipe.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblSwipe.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        lblSwipe.Location = New System.Drawing.Point(0, 100)
        lblSwipe.Name = "lblSwipe"
        lblSwipe.Size = New System.Drawing.Size(365, 33)
        lblSwipe.TabIndex = 37
        lblSwipe.Text = "Please Swipe Card"
        lblSwipe.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlManualBtn
        '
        pnlManualBtn.Controls.Add(Button222)
        pnlManualBtn.Location = New System.Drawing.Point(329, 395)
        pnlManualBtn.Name = "pnlManualBtn"
        pnlManualBtn.Size = New System.Drawing.Size(343, 106)
        pnlManualBtn.TabIndex = 49
        '
        'pnlPCCharge
        '
        pnlPCCharge.Controls.Add(Label90)
        pnlPCCharge.Controls.Add(Label91)
        pnlPCCharge.Controls.Add(Label92)
        pnlPCCharge.Controls.Add(Label93)
        pnlPCCharge.Controls.Add(txtissuer)
        pnlPCCharge.Controls.Add(txtTicket)
        pnlPCCharge.Controls.Add(txtCreditAmount)
        pnlPCCharge.Controls.Add(txtName)
        pnlPCCharge.Controls.Add(txtExpDate)
        pnlPCCharge.Controls.Add(txtCard)
        pnlPCCharge.Controls.Add(Button220)
        pnlPCCharge.Controls.Add(Button221)
    End Sub
End Class
