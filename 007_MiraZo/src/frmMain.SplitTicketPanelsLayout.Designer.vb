Partial Class frmMain
    Inherits System.Windows.Forms.Form


    'Windows Form Designer generated code 
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()

        Label52.Size = New System.Drawing.Size(69, 16)
        Label52.TabIndex = 11
        Label52.Text = "Zipcode:"
        Label53.AutoSize = True
        Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Label53.ForeColor = System.Drawing.Color.Black
        Label53.Location = New System.Drawing.Point(487, 195)
        Label53.Name = "Label53"
        Label53.Size = New System.Drawing.Size(48, 16)
        Label53.TabIndex = 10
        Label53.Text = "State:"
        Label54.AutoSize = True
        Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Label54.ForeColor = System.Drawing.Color.Black
        Label54.Location = New System.Drawing.Point(50, 195)
        Label54.Name = "Label54"
        Label54.Size = New System.Drawing.Size(38, 16)
        Label54.TabIndex = 9
        Label54.Text = "City:"
        Label55.AutoSize = True
        Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label55.ForeColor = System.Drawing.Color.Black
        Label55.Location = New System.Drawing.Point(50, 143)
        Label55.Name = "Label55"
        Label55.Size = New System.Drawing.Size(115, 16)
        Label55.TabIndex = 8
        Label55.Text = "Street Address:"
        Label55.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        txtAdd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtAdd1.ForeColor = System.Drawing.Color.Black
        txtAdd1.Location = New System.Drawing.Point(50, 161)
        txtAdd1.Name = "txtAdd1"
        txtAdd1.Size = New System.Drawing.Size(426, 29)
        txtAdd1.TabIndex = 3
        pnlTickets.Controls.Add(Me.btnGratAll)
        pnlTickets.Controls.Add(Me.btnNoTaxAll)
        pnlTickets.Controls.Add(Me.Label4)
        pnlTickets.Controls.Add(Me.btnMethodSel3)
        pnlTickets.Controls.Add(Me.btnMethodSel2)
        pnlTickets.Controls.Add(Me.btnTicketsPrev)
        pnlTickets.Controls.Add(Me.btnMethodSel1)
        pnlTickets.Controls.Add(Me.btnTicketsNext)
        pnlTickets.Controls.Add(Me.pnlTicket4)
        pnlTickets.Controls.Add(Me.pnlTicket3)
        pnlTickets.Controls.Add(Me.pnlTicket2)
        pnlTickets.Controls.Add(Me.btnUnsplit)
        pnlTickets.Controls.Add(Me.btnSplit)
        pnlTickets.Controls.Add(Me.btnPrintAllTickets)
        pnlTickets.Controls.Add(Me.pnlTicket1)
        pnlTickets.Controls.Add(Me.txtSplit)
        pnlTickets.Controls.Add(Me.txtTicketSet)
        pnlTickets.Location = New System.Drawing.Point(3, 96)
        pnlTickets.Name = "pnlTickets"
        pnlTickets.Size = New System.Drawing.Size(1018, 669)
        pnlTickets.TabIndex = 41
        pnlTickets.Visible = False
        Label4.AutoSize = True
        Label4.BackColor = System.Drawing.Color.Transparent
        Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label4.Location = New System.Drawing.Point(445, 578)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(112, 16)
        Label4.TabIndex = 32
        Label4.Text = "Selection Method"
        pnlTicket4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        pnlTicket4.Controls.Add(Me.lblTic4)
        pnlTicket4.Controls.Add(Me.btnTicket4)
        pnlTicket4.Controls.Add(Me.lblTicket4)
        pnlTicket4.Controls.Add(Me.Panel16)
        pnlTicket4.Controls.Add(Me.dgvTicket4)
        pnlTicket4.Controls.Add(Me.pnlPaid4)
        pnlTicket4.Controls.Add(Me.pnlTicket4Btns)
        pnlTicket4.Location = New System.Drawing.Point(765, 0)
        pnlTicket4.Name = "pnlTicket4"
        pnlTicket4.Size = New System.Drawing.Size(252, 575)
        pnlTicket4.TabIndex = 25
        lblTic4.BackColor = System.Drawing.Color.Transparent
        lblTic4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblTic4.ForeColor = System.Drawing.Color.White
        lblTic4.Location = New System.Drawing.Point(194, 0)
        lblTic4.Name = "lblTic4"
        lblTic4.Size = New System.Drawing.Size(56, 40)
        lblTic4.TabIndex = 33
        lblTic4.Text = "#12"
        lblTic4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        lblTicket4.BackColor = System.Drawing.Color.Transparent
        lblTicket4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblTicket4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        lblTicket4.Location = New System.Drawing.Point(0, 0)
        lblTicket4.Name = "lblTicket4"
        lblTicket4.Size = New System.Drawing.Size(150, 40)
        lblTicket4.TabIndex = 26
        lblTicket4.Text = "Ticket #"
        lblTicket4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Panel16.Controls.Add(Me.Button85)
        Panel16.Controls.Add(Me.btnBottom4)
        Panel16.Controls.Add(Me.btnDown4)
        Panel16.Controls.Add(Me.btnUp4)
        Panel16.Controls.Add(Me.btnTop4)
        Panel16.Location = New System.Drawing.Point(0, 490)
        Panel16.Name = "Panel16"
        Panel16.Size = New System.Drawing.Size(250, 42)
        Panel16.TabIndex = 8
        dgvTicket4.AllowDrop = True
        dgvTicket4.AllowUserToAddRows = False
        dgvTicket4.AllowUserToDeleteRows = False
        dgvTicket4.AllowUserToResizeColumns = False
        dgvTicket4.AllowUserToResizeRows = False
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.Black
        dgvTicket4.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle16
        dgvTicket4.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        dgvTicket4.BackgroundColor = System.Drawing.Color.White
        dgvTicket4.BorderStyle = System.Windows.Forms.BorderStyle.None
        dgvTicket4.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        dgvTicket4.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        dgvTicket4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        dgvTicket4.DefaultCellStyle = DataGridViewCellStyle18
        dgvTicket4.EnableHeadersVisualStyles = False
        dgvTicket4.GridColor = System.Drawing.Color.Black
        dgvTicket4.Location = New System.Drawing.Point(0, 40)
        dgvTicket4.MultiSelect = False
        dgvTicket4.Name = "dgvTicket4"
        dgvTicket4.ReadOnly = True
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        dgvTicket4.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        dgvTicket4.RowHeadersVisible = False
        dgvTicket4.ScrollBars = System.Windows.Forms.ScrollBars.None
        dgvTicket4.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        dgvTicket4.ShowCellErrors = False
        dgvTicket4.Size = New System.Drawing.Size(250, 449)
        dgvTicket4.TabIndex = 7
        pnlPaid4.Controls.Add(Me.pnlPicked4)
        pnlPaid4.Controls.Add(Me.Button101)
        pnlPaid4.Location = New System.Drawing.Point(0, 534)
        pnlPaid4.Name = "pnlPaid4"
        pnlPaid4.Size = New System.Drawing.Size(250, 41)
        pnlPaid4.TabIndex = 31
        pnlPaid4.Visible = False
        pnlPicked4.Controls.Add(Me.btnPicked4)
        pnlPicked4.Controls.Add(Me.Button110)
        pnlPicked4.Location = New System.Drawing.Point(150, 0)
        pnlPicked4.Name = "pnlPicked4"
        pnlPicked4.Size = New System.Drawing.Size(100, 40)
        pnlPicked4.TabIndex = 32
        pnlPicked4.Visible = False
        pnlTicket4Btns.Controls.Add(Me.btnTax4)
        pnlTicket4Btns.Controls.Add(Me.btnEditTicket4)
        pnlTicket4Btns.Controls.Add(Me.btnPrint4)
        pnlTicket4Btns.Controls.Add(Me.btnSettle4)
        pnlTicket4Btns.Controls.Add(Me.btnTransfer4)
        pnlTicket4Btns.Controls.Add(Me.btnGrat4)
        pnlTicket4Btns.Location = New System.Drawing.Point(0, 534)
        pnlTicket4Btns.Name = "pnlTicket4Btns"
        pnlTicket4Btns.Size = New System.Drawing.Size(250, 41)
        pnlTicket4Btns.TabIndex = 0
        btnTax4.BackColor = System.Drawing.Color.RoyalBlue
        btnTax4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnTax4.FlatAppearance.BorderSize = 0
        btnTax4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnTax4.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnTax4.ForeColor = System.Drawing.Color.White
        btnTax4.Location = New System.Drawing.Point(168, 0)
        btnTax4.Name = "btnTax4"
        btnTax4.Size = New System.Drawing.Size(41, 41)
        btnTax4.TabIndex = 21
        btnTax4.Tag = "btnColorPink"
        btnTax4.Text = "NO TAX"
        btnTax4.UseVisualStyleBackColor = False
        btnEditTicket4.BackColor = System.Drawing.Color.RoyalBlue
        btnEditTicket4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnEditTicket4.FlatAppearance.BorderSize = 0
        btnEditTicket4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnEditTicket4.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnEditTicket4.ForeColor = System.Drawing.Color.White
        btnEditTicket4.Location = New System.Drawing.Point(210, 0)
        btnEditTicket4.Name = "btnEditTicket4"
        btnEditTicket4.Size = New System.Drawing.Size(41, 41)
        btnEditTicket4.TabIndex = 22
        btnEditTicket4.Tag = "btnColorBlue"
        btnEditTicket4.Text = "EDIT"
        btnEditTicket4.UseVisualStyleBackColor = False
        btnPrint4.BackColor = System.Drawing.Color.RoyalBlue
        btnPrint4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnPrint4.FlatAppearance.BorderSize = 0
        btnPrint4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnPrint4.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnPrint4.ForeColor = System.Drawing.Color.White
        btnPrint4.Location = New System.Drawing.Point(0, 0)
        btnPrint4.Name = "btnPrint4"
        btnPrint4.Size = New System.Drawing.Size(41, 41)
        btnPrint4.TabIndex = 19
        btnPrint4.Tag = "btnColorOrange"
        btnPrint4.Text = "PRNT"
        btnPrint4.UseVisualStyleBackColor = False
        btnSettle4.BackColor = System.Drawing.Color.RoyalBlue
        btnSettle4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnSettle4.FlatAppearance.BorderSize = 0
        btnSettle4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnSettle4.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnSettle4.ForeColor = System.Drawing.Color.White
        btnSettle4.Location = New System.Drawing.Point(42, 0)
        btnSettle4.Name = "btnSettle4"
        btnSettle4.Size = New System.Drawing.Size(41, 41)
        btnSettle4.TabIndex = 20
        btnSettle4.Tag = "btnColorGreen"
        btnSettle4.Text = "CASH"
        btnSettle4.UseVisualStyleBackColor = False
        btnTransfer4.BackColor = System.Drawing.Color.RoyalBlue
        btnTransfer4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnTransfer4.FlatAppearance.BorderSize = 0
        btnTransfer4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnTransfer4.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnTransfer4.ForeColor = System.Drawing.Color.White
        btnTransfer4.Location = New System.Drawing.Point(84, 0)
        btnTransfer4.Name = "btnTransfer4"
        btnTransfer4.Size = New System.Drawing.Size(41, 41)
        btnTransfer4.TabIndex = 17
        btnTransfer4.Tag = "btnColorRed"
        btnTransfer4.Text = "TRNS"
        btnTransfer4.UseVisualStyleBackColor = False
        btnGrat4.BackColor = System.Drawing.Color.RoyalBlue
        btnGrat4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnGrat4.FlatAppearance.BorderSize = 0
        btnGrat4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnGrat4.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnGrat4.ForeColor = System.Drawing.Color.White
        btnGrat4.Location = New System.Drawing.Point(126, 0)
        btnGrat4.Name = "btnGrat4"
        btnGrat4.Size = New System.Drawing.Size(41, 41)
        btnGrat4.TabIndex = 18
        btnGrat4.Tag = "btnColorGray"
        btnGrat4.Text = "GRAT"
        btnGrat4.UseVisualStyleBackColor = False
        pnlTicket3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        pnlTicket3.Controls.Add(Me.lblTic3)
        pnlTicket3.Controls.Add(Me.btnTicket3)
        pnlTicket3.Controls.Add(Me.lblTicket3)
        pnlTicket3.Controls.Add(Me.Panel13)
        pnlTicket3.Controls.Add(Me.dgvTicket3)
        pnlTicket3.Controls.Add(Me.pnlPaid3)
        pnlTicket3.Controls.Add(Me.pnlTicket3Btns)
        pnlTicket3.Location = New System.Drawing.Point(510, 0)
        pnlTicket3.Name = "pnlTicket3"
        pnlTicket3.Size = New System.Drawing.Size(252, 575)
        pnlTicket3.TabIndex = 24
        lblTic3.BackColor = System.Drawing.Color.Transparent
        lblTic3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblTic3.ForeColor = System.Drawing.Color.White
        lblTic3.Location = New System.Drawing.Point(194, 0)
        lblTic3.Name = "lblTic3"
        lblTic3.Size = New System.Drawing.Size(56, 40)
        lblTic3.TabIndex = 33
        lblTic3.Text = "#12"
        lblTic3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        lblTicket3.BackColor = System.Drawing.Color.Transparent
        lblTicket3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblTicket3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        lblTicket3.Location = New System.Drawing.Point(0, 0)
        lblTicket3.Name = "lblTicket3"
        lblTicket3.Size = New System.Drawing.Size(150, 40)
        lblTicket3.TabIndex = 26
        lblTicket3.Text = "Ticket #"
        lblTicket3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Panel13.Controls.Add(Me.Button82)
        Panel13.Controls.Add(Me.btnBottom3)
        Panel13.Controls.Add(Me.btnDown3)
        Panel13.Controls.Add(Me.btnUp3)
        Panel13.Controls.Add(Me.btnTop3)
        Panel13.Location = New System.Drawing.Point(0, 490)
        Panel13.Name = "Panel13"
        Panel13.Size = New System.Drawing.Size(250, 42)
        Panel13.TabIndex = 8
        dgvTicket3.AllowDrop = True
        dgvTicket3.AllowUserToAddRows = False
        dgvTicket3.AllowUserToDeleteRows = False
        dgvTicket3.AllowUserToResizeColumns = False
        dgvTicket3.AllowUserToResizeRows = False
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.Color.Black
        dgvTicket3.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle20
        dgvTicket3.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        dgvTicket3.BackgroundColor = System.Drawing.Color.White
        dgvTicket3.BorderStyle = System.Windows.Forms.BorderStyle.None
        dgvTicket3.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        dgvTicket3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        dgvTicket3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        dgvTicket3.DefaultCellStyle = DataGridViewCellStyle22
        dgvTicket3.EnableHeadersVisualStyles = False
        dgvTicket3.GridColor = System.Drawing.Color.Black
        dgvTicket3.Location = New System.Drawing.Point(0, 40)
        dgvTicket3.MultiSelect = False
        dgvTicket3.Name = "dgvTicket3"
        dgvTicket3.ReadOnly = True
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        dgvTicket3.RowHeadersDefaultCellStyle = DataGridViewCellStyle23
        dgvTicket3.RowHeadersVisible = False
        dgvTicket3.ScrollBars = System.Windows.Forms.ScrollBars.None
        dgvTicket3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        dgvTicket3.ShowCellErrors = False
        dgvTicket3.Size = New System.Drawing.Size(250, 449)
        dgvTicket3.TabIndex = 7
        pnlPaid3.Controls.Add(Me.pnlPicked3)
        pnlPaid3.Controls.Add(Me.Button88)
        pnlPaid3.Location = New System.Drawing.Point(0, 534)
        pnlPaid3.Name = "pnlPaid3"
        pnlPaid3.Size = New System.Drawing.Size(250, 41)
        pnlPaid3.TabIndex = 31
        pnlPaid3.Visible = False
        pnlPicked3.Controls.Add(Me.btnPicked3)
        pnlPicked3.Controls.Add(Me.Button108)
        pnlPicked3.Location = New System.Drawing.Point(150, 0)
        pnlPicked3.Name = "pnlPicked3"
        pnlPicked3.Size = New System.Drawing.Size(100, 40)
        pnlPicked3.TabIndex = 32
        pnlPicked3.Visible = False
        pnlTicket3Btns.Controls.Add(Me.btnTax3)
        pnlTicket3Btns.Controls.Add(Me.btnEditTicket3)
        pnlTicket3Btns.Controls.Add(Me.btnPrint3)
        pnlTicket3Btns.Controls.Add(Me.btnSettle3)
        pnlTicket3Btns.Controls.Add(Me.btnTransfer3)
        pnlTicket3Btns.Controls.Add(Me.btnGrat3)
        pnlTicket3Btns.Location = New System.Drawing.Point(0, 534)
        pnlTicket3Btns.Name = "pnlTicket3Btns"
        pnlTicket3Btns.Size = New System.Drawing.Size(250, 41)
        pnlTicket3Btns.TabIndex = 0
        btnTax3.BackColor = System.Drawing.Color.RoyalBlue
        btnTax3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnTax3.FlatAppearance.BorderSize = 0
        btnTax3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnTax3.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnTax3.ForeColor = System.Drawing.Color.White
        btnTax3.Location = New System.Drawing.Point(168, 0)
        btnTax3.Name = "btnTax3"
        btnTax3.Size = New System.Drawing.Size(41, 41)
        btnTax3.TabIndex = 21
        btnTax3.Tag = "btnColorPink"
        btnTax3.Text = "NO TAX"
        btnTax3.UseVisualStyleBackColor = False
        btnEditTicket3.BackColor = System.Drawing.Color.RoyalBlue
        btnEditTicket3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnEditTicket3.FlatAppearance.BorderSize = 0
        btnEditTicket3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnEditTicket3.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnEditTicket3.ForeColor = System.Drawing.Color.White
        btnEditTicket3.Location = New System.Drawing.Point(210, 0)
        btnEditTicket3.Name = "btnEditTicket3"
        btnEditTicket3.Size = New System.Drawing.Size(41, 41)
        btnEditTicket3.TabIndex = 22
        btnEditTicket3.Tag = "btnColorBlue"
        btnEditTicket3.Text = "EDIT"
        btnEditTicket3.UseVisualStyleBackColor = False
        btnPrint3.BackColor = System.Drawing.Color.RoyalBlue
        btnPrint3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnPrint3.FlatAppearance.BorderSize = 0
        btnPrint3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnPrint3.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnPrint3.ForeColor = System.Drawing.Color.White
        btnPrint3.Location = New System.Drawing.Point(0, 0)
        btnPrint3.Name = "btnPrint3"
        btnPrint3.Size = New System.Drawing.Size(41, 41)
        btnPrint3.TabIndex = 19
        btnPrint3.Tag = "btnColorOrange"
        btnPrint3.Text = "PRNT"
        btnPrint3.UseVisualStyleBackColor = False
        btnSettle3.BackColor = System.Drawing.Color.RoyalBlue
        btnSettle3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnSettle3.FlatAppearance.BorderSize = 0
        btnSettle3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnSettle3.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnSettle3.ForeColor = System.Drawing.Color.White
        btnSettle3.Location = New System.Drawing.Point(42, 0)
        btnSettle3.Name = "btnSettle3"
        btnSettle3.Size = New System.Drawing.Size(41, 41)
        btnSettle3.TabIndex = 20
        btnSettle3.Tag = "btnColorGreen"
        btnSettle3.Text = "CASH"
        btnSettle3.UseVisualStyleBackColor = False
        btnTransfer3.BackColor = System.Drawing.Color.RoyalBlue
        btnTransfer3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnTransfer3.FlatAppearance.BorderSize = 0
        btnTransfer3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnTransfer3.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnTransfer3.ForeColor = System.Drawing.Color.White
        btnTransfer3.Location = New System.Drawing.Point(84, 0)
        btnTransfer3.Name = "btnTransfer3"
        btnTransfer3.Size = New System.Drawing.Size(41, 41)
        btnTransfer3.TabIndex = 17
        btnTransfer3.Tag = "btnColorRed"
        btnTransfer3.Text = "TRNS"
        btnTransfer3.UseVisualStyleBackColor = False
        btnGrat3.BackColor = System.Drawing.Color.RoyalBlue
        btnGrat3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnGrat3.FlatAppearance.BorderSize = 0
        btnGrat3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnGrat3.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnGrat3.ForeColor = System.Drawing.Color.White
        btnGrat3.Location = New System.Drawing.Point(126, 0)
        btnGrat3.Name = "btnGrat3"
        btnGrat3.Size = New System.Drawing.Size(41, 41)
        btnGrat3.TabIndex = 18
        btnGrat3.Tag = "btnColorGray"
        btnGrat3.Text = "GRAT"
        btnGrat3.UseVisualStyleBackColor = False
        pnlTicket2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        pnlTicket2.Controls.Add(Me.lblTic2)
        pnlTicket2.Controls.Add(Me.btnTicket2)
        pnlTicket2.Controls.Add(Me.lblTicket2)
        pnlTicket2.Controls.Add(Me.Panel10)
        pnlTicket2.Controls.Add(Me.dgvTicket2)
        pnlTicket2.Controls.Add(Me.pnlPaid2)
        pnlTicket2.Controls.Add(Me.pnlTicket2Btns)
        pnlTicket2.Location = New System.Drawing.Point(255, 0)
        pnlTicket2.Name = "pnlTicket2"
        pnlTicket2.Size = New System.Drawing.Size(252, 575)
        pnlTicket2.TabIndex = 23
        lblTic2.BackColor = System.Drawing.Color.Transparent
        lblTic2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblTic2.ForeColor = System.Drawing.Color.White
        lblTic2.Location = New System.Drawing.Point(194, 0)
        lblTic2.Name = "lblTic2"
        lblTic2.Size = New System.Drawing.Size(56, 40)
        lblTic2.TabIndex = 33
        lblTic2.Text = "#12"
        lblTic2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        lblTicket2.BackColor = System.Drawing.Color.Transparent
        lblTicket2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblTicket2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        lblTicket2.Location = New System.Drawing.Point(0, 0)
        lblTicket2.Name = "lblTicket2"
        lblTicket2.Size = New System.Drawing.Size(150, 40)
        lblTicket2.TabIndex = 26
        lblTicket2.Text = "Ticket #"
        lblTicket2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Panel10.Controls.Add(Me.Button76)
        Panel10.Controls.Add(Me.btnBottom2)
        Panel10.Controls.Add(Me.btnDown2)
        Panel10.Controls.Add(Me.btnUp2)
        Panel10.Controls.Add(Me.btnTop2)
        Panel10.Location = New System.Drawing.Point(0, 490)
        Panel10.Name = "Panel10"
        Panel10.Size = New System.Drawing.Size(250, 42)
        Panel10.TabIndex = 8
        dgvTicket2.AllowDrop = True
        dgvTicket2.AllowUserToAddRows = False
        dgvTicket2.AllowUserToDeleteRows = False
        dgvTicket2.AllowUserToResizeColumns = False
        dgvTicket2.AllowUserToResizeRows = False
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.Color.Black
        dgvTicket2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle24
        dgvTicket2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        dgvTicket2.BackgroundColor = System.Drawing.Color.White
        dgvTicket2.BorderStyle = System.Windows.Forms.BorderStyle.None
        dgvTicket2.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        dgvTicket2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        dgvTicket2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        dgvTicket2.DefaultCellStyle = DataGridViewCellStyle26
        dgvTicket2.EnableHeadersVisualStyles = False
        dgvTicket2.GridColor = System.Drawing.Color.Black
        dgvTicket2.Location = New System.Drawing.Point(0, 40)
        dgvTicket2.MultiSelect = False
        dgvTicket2.Name = "dgvTicket2"
        dgvTicket2.ReadOnly = True
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        dgvTicket2.RowHeadersDefaultCellStyle = DataGridViewCellStyle27
        dgvTicket2.RowHeadersVisible = False
        dgvTicket2.ScrollBars = System.Windows.Forms.ScrollBars.None
        dgvTicket2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        dgvTicket2.ShowCellErrors = False
        dgvTicket2.Size = New System.Drawing.Size(250, 449)
        dgvTicket2.TabIndex = 7
        pnlPaid2.Controls.Add(Me.pnlPicked2)
        pnlPaid2.Controls.Add(Me.Button87)
        pnlPaid2.Location = New System.Drawing.Point(0, 534)
        pnlPaid2.Name = "pnlPaid2"
        pnlPaid2.Size = New System.Drawing.Size(250, 41)
        pnlPaid2.TabIndex = 31
        pnlPaid2.Visible = False
        pnlPicked2.Controls.Add(Me.btnPicked2)
        pnlPicked2.Controls.Add(Me.Button106)
        pnlPicked2.Location = New System.Drawing.Point(150, 0)
        pnlPicked2.Name = "pnlPicked2"
        pnlPicked2.Size = New System.Drawing.Size(100, 40)
        pnlPicked2.TabIndex = 32
        pnlPicked2.Visible = False
        pnlTicket2Btns.Controls.Add(Me.btnTax2)
        pnlTicket2Btns.Controls.Add(Me.btnEditTicket2)
        pnlTicket2Btns.Controls.Add(Me.btnPrint2)
        pnlTicket2Btns.Controls.Add(Me.btnSettle2)
        pnlTicket2Btns.Controls.Add(Me.btnTransfer2)
        pnlTicket2Btns.Controls.Add(Me.btnGrat2)
        pnlTicket2Btns.Location = New System.Drawing.Point(0, 534)
        pnlTicket2Btns.Name = "pnlTicket2Btns"
        pnlTicket2Btns.Size = New System.Drawing.Size(250, 41)
        pnlTicket2Btns.TabIndex = 0
        btnTax2.BackColor = System.Drawing.Color.RoyalBlue
        btnTax2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnTax2.FlatAppearance.BorderSize = 0
        btnTax2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnTax2.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnTax2.ForeColor = System.Drawing.Color.White
        btnTax2.Location = New System.Drawing.Point(168, 0)
        btnTax2.Name = "btnTax2"
        btnTax2.Size = New System.Drawing.Size(41, 41)
        btnTax2.TabIndex = 21
        btnTax2.Tag = "btnColorPink"
        btnTax2.Text = "NO TAX"
        btnTax2.UseVisualStyleBackColor = False
        btnEditTicket2.BackColor = System.Drawing.Color.RoyalBlue
        btnEditTicket2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnEditTicket2.FlatAppearance.BorderSize = 0
        btnEditTicket2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnEditTicket2.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnEditTicket2.ForeColor = System.Drawing.Color.White
        btnEditTicket2.Location = New System.Drawing.Point(210, 0)
        btnEditTicket2.Name = "btnEditTicket2"
        btnEditTicket2.Size = New System.Drawing.Size(41, 41)
        btnEditTicket2.TabIndex = 22
        btnEditTicket2.Tag = "btnColorBlue"
        btnEditTicket2.Text = "EDIT"
        btnEditTicket2.UseVisualStyleBackColor = False
        btnPrint2.BackColor = System.Drawing.Color.RoyalBlue
        btnPrint2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnPrint2.FlatAppearance.BorderSize = 0
        btnPrint2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnPrint2.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnPrint2.ForeColor = System.Drawing.Color.White
        btnPrint2.Location = New System.Drawing.Point(0, 0)
        btnPrint2.Name = "btnPrint2"
        btnPrint2.Size = New System.Drawing.Size(41, 41)
        btnPrint2.TabIndex = 19
        btnPrint2.Tag = "btnColorOrange"
        btnPrint2.Text = "PRNT"
        btnPrint2.UseVisualStyleBackColor = False
        btnSettle2.BackColor = System.Drawing.Color.RoyalBlue
        btnSettle2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnSettle2.FlatAppearance.BorderSize = 0
        btnSettle2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnSettle2.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnSettle2.ForeColor = System.Drawing.Color.White
        btnSettle2.Location = New System.Drawing.Point(42, 0)
        btnSettle2.Name = "btnSettle2"
        btnSettle2.Size = New System.Drawing.Size(41, 41)
        btnSettle2.TabIndex = 20
        btnSettle2.Tag = "btnColorGreen"
        btnSettle2.Text = "CASH"
        btnSettle2.UseVisualStyleBackColor = False
        btnTransfer2.BackColor = System.Drawing.Color.RoyalBlue
        btnTransfer2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnTransfer2.FlatAppearance.BorderSize = 0
        btnTransfer2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnTransfer2.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnTransfer2.ForeColor = System.Drawing.Color.White
        btnTransfer2.Location = New System.Drawing.Point(84, 0)
        btnTransfer2.Name = "btnTransfer2"
        btnTransfer2.Size = New System.Drawing.Size(41, 41)
        btnTransfer2.TabIndex = 17
        btnTransfer2.Tag = "btnColorRed"
        btnTransfer2.Text = "TRNS"
        btnTransfer2.UseVisualStyleBackColor = False
        btnGrat2.BackColor = System.Drawing.Color.RoyalBlue
        btnGrat2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnGrat2.FlatAppearance.BorderSize = 0
        btnGrat2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnGrat2.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnGrat2.ForeColor = System.Drawing.Color.White
        btnGrat2.Location = New System.Drawing.Point(126, 0)
        btnGrat2.Name = "btnGrat2"
        btnGrat2.Size = New System.Drawing.Size(41, 41)
        btnGrat2.TabIndex = 18
        btnGrat2.Tag = "btnColorGray"
        btnGrat2.Text = "GRAT"
        btnGrat2.UseVisualStyleBackColor = False
        pnlTicket1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        pnlTicket1.Controls.Add(Me.lblTic1)
        pnlTicket1.Controls.Add(Me.btnTicket1)
        pnlTicket1.Controls.Add(Me.lblTicket1)
        pnlTicket1.Controls.Add(Me.pnlArrows)
        pnlTicket1.Controls.Add(Me.dgvTicket1)
        pnlTicket1.Controls.Add(Me.pnlPaid1)
        pnlTicket1.Controls.Add(Me.pnlBigTicketBtns)
        pnlTicket1.Location = New System.Drawing.Point(0, 0)
        pnlTicket1.Name = "pnlTicket1"
        pnlTicket1.Size = New System.Drawing.Size(252, 575)
        pnlTicket1.TabIndex = 17
        lblTic1.BackColor = System.Drawing.Color.Transparent
        lblTic1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblTic1.ForeColor = System.Drawing.Color.White
        lblTic1.Location = New System.Drawing.Point(194, 0)
        lblTic1.Name = "lblTic1"
        lblTic1.Size = New System.Drawing.Size(56, 40)
        lblTic1.TabIndex = 32
        lblTic1.Text = "#12"
        lblTic1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        lblTicket1.BackColor = System.Drawing.Color.Transparent
        lblTicket1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblTicket1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        lblTicket1.Location = New System.Drawing.Point(0, 0)
        lblTicket1.Name = "lblTicket1"
        lblTicket1.Size = New System.Drawing.Size(150, 40)
        lblTicket1.TabIndex = 26
        lblTicket1.Text = "Ticket #"
        lblTicket1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        pnlArrows.Controls.Add(Me.btnBottom1)
        pnlArrows.Controls.Add(Me.btnDown1)
        pnlArrows.Controls.Add(Me.btnUp1)
        pnlArrows.Controls.Add(Me.btnTop1)
        pnlArrows.Location = New System.Drawing.Point(0, 490)
        pnlArrows.Name = "pnlArrows"
        pnlArrows.Size = New System.Drawing.Size(250, 42)
        pnlArrows.TabIndex = 8
        dgvTicket1.AllowDrop = True
        dgvTicket1.AllowUserToAddRows = False
        dgvTicket1.AllowUserToDeleteRows = False
        dgvTicket1.AllowUserToResizeColumns = False
        dgvTicket1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        dgvTicket1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        dgvTicket1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        dgvTicket1.BackgroundColor = System.Drawing.Color.White
        dgvTicket1.BorderStyle = System.Windows.Forms.BorderStyle.None
        dgvTicket1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        dgvTicket1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        dgvTicket1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        dgvTicket1.DefaultCellStyle = DataGridViewCellStyle3
        dgvTicket1.EnableHeadersVisualStyles = False
        dgvTicket1.GridColor = System.Drawing.Color.Black
        dgvTicket1.Location = New System.Drawing.Point(0, 40)
        dgvTicket1.MultiSelect = False
        dgvTicket1.Name = "dgvTicket1"
        dgvTicket1.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        dgvTicket1.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        dgvTicket1.RowHeadersVisible = False
        dgvTicket1.ScrollBars = System.Windows.Forms.ScrollBars.None
        dgvTicket1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        dgvTicket1.ShowCellErrors = False
        dgvTicket1.Size = New System.Drawing.Size(250, 449)
        dgvTicket1.TabIndex = 7
        pnlPaid1.Controls.Add(Me.pnlPicked1)
        pnlPaid1.Controls.Add(Me.Button86)
        pnlPaid1.Location = New System.Drawing.Point(0, 534)
        pnlPaid1.Name = "pnlPaid1"
        pnlPaid1.Size = New System.Drawing.Size(250, 41)
        pnlPaid1.TabIndex = 21
        pnlPaid1.Visible = False
        pnlPicked1.Controls.Add(Me.btnPicked1)
        pnlPicked1.Controls.Add(Me.Button104)
        pnlPicked1.Location = New System.Drawing.Point(150, 0)
        pnlPicked1.Name = "pnlPicked1"
        pnlPicked1.Size = New System.Drawing.Size(100, 40)
        pnlPicked1.TabIndex = 31
        pnlPicked1.Visible = False
        pnlBigTicketBtns.Controls.Add(Me.btnTax1)
        pnlBigTicketBtns.Controls.Add(Me.btnEditTicket1)
        pnlBigTicketBtns.Controls.Add(Me.btnPrint1)
        pnlBigTicketBtns.Controls.Add(Me.btnSettle1)
        pnlBigTicketBtns.Controls.Add(Me.btnTransfer1)
        pnlBigTicketBtns.Controls.Add(Me.btnGrat1)
        pnlBigTicketBtns.Location = New System.Drawing.Point(0, 534)
        pnlBigTicketBtns.Name = "pnlBigTicketBtns"
        pnlBigTicketBtns.Size = New System.Drawing.Size(250, 41)
        pnlBigTicketBtns.TabIndex = 0
        btnTax1.BackColor = System.Drawing.Color.RoyalBlue
        btnTax1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnTax1.FlatAppearance.BorderSize = 0
        btnTax1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnTax1.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnTax1.ForeColor = System.Drawing.Color.White
        btnTax1.Location = New System.Drawing.Point(168, 0)
        btnTax1.Name = "btnTax1"
        btnTax1.Size = New System.Drawing.Size(41, 41)
        btnTax1.TabIndex = 21
        btnTax1.Tag = "btnColorPink"
        btnTax1.Text = "NO TAX"
        btnTax1.UseVisualStyleBackColor = False
        btnEditTicket1.BackColor = System.Drawing.Color.RoyalBlue
        btnEditTicket1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnEditTicket1.FlatAppearance.BorderSize = 0
        btnEditTicket1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnEditTicket1.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnEditTicket1.ForeColor = System.Drawing.Color.White
        btnEditTicket1.Location = New System.Drawing.Point(210, 0)
        btnEditTicket1.Name = "btnEditTicket1"
        btnEditTicket1.Size = New System.Drawing.Size(41, 41)
        btnEditTicket1.TabIndex = 22
        btnEditTicket1.Tag = "btnColorBlue"
        btnEditTicket1.Text = "EDIT"
        btnEditTicket1.UseVisualStyleBackColor = False
        btnPrint1.BackColor = System.Drawing.Color.RoyalBlue
        btnPrint1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnPrint1.FlatAppearance.BorderSize = 0
        btnPrint1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnPrint1.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnPrint1.ForeColor = System.Drawing.Color.White
        btnPrint1.Location = New System.Drawing.Point(0, 0)
        btnPrint1.Name = "btnPrint1"
        btnPrint1.Size = New System.Drawing.Size(41, 41)
        btnPrint1.TabIndex = 19
        btnPrint1.Tag = "btnColorOrange"

    End Sub
 
End Class
