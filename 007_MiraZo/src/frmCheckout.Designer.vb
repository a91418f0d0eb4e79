Partial Class frmCheckout
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCheckout))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.txtInput = New System.Windows.Forms.TextBox()
        Me.btnHalf = New System.Windows.Forms.Button()
        Me.btnAmount1 = New System.Windows.Forms.Button()
        Me.btnAmount6 = New System.Windows.Forms.Button()
        Me.btnAmount2 = New System.Windows.Forms.Button()
        Me.btnAmount4 = New System.Windows.Forms.Button()
        Me.btnAmount7 = New System.Windows.Forms.Button()
        Me.btnThird = New System.Windows.Forms.Button()
        Me.btnAmount5 = New System.Windows.Forms.Button()
        Me.btnAmount8 = New System.Windows.Forms.Button()
        Me.btnAmount3 = New System.Windows.Forms.Button()
        Me.btnAmount9 = New System.Windows.Forms.Button()
        Me.btnExact = New System.Windows.Forms.Button()
        Me.btnQuarter = New System.Windows.Forms.Button()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblTaxTotal = New System.Windows.Forms.Label()
        Me.lblSubtotal = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblBalance = New System.Windows.Forms.Label()
        Me.dgvCart = New System.Windows.Forms.DataGridView()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlApproved = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlDeclined = New System.Windows.Forms.Panel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.lblReason = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblDeclined = New System.Windows.Forms.Label()
        Me.lblTips = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.pnlCoupons = New System.Windows.Forms.Panel()
        Me.pnlCoupDetail = New System.Windows.Forms.Panel()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.flwCoups = New System.Windows.Forms.FlowLayoutPanel()
        Me.txtTip = New System.Windows.Forms.TextBox()
        Me.lblDiscount = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtOrderNum = New System.Windows.Forms.TextBox()
        Me.pnlFunctions = New System.Windows.Forms.Panel()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.tmrFunction = New System.Windows.Forms.Timer(Me.components)
        Me.tmrExact = New System.Windows.Forms.Timer(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnGiftCertificate = New System.Windows.Forms.Button()
        Me.btnCash = New System.Windows.Forms.Button()
        Me.btnCredit = New System.Windows.Forms.Button()
        Me.btnCheck = New System.Windows.Forms.Button()
        Me.btnGiftCard = New System.Windows.Forms.Button()
        Me.btnEBT = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btnEnter = New System.Windows.Forms.Button()
        Me.txtStarting = New System.Windows.Forms.TextBox()
        Me.txtThird = New System.Windows.Forms.TextBox()
        Me.txtQuarter = New System.Windows.Forms.TextBox()
        Me.txtHalf = New System.Windows.Forms.TextBox()
        Me.PCCharge = New AxEvveTia.AxOCXEvveTia()
        Me.lblEBTTotal = New System.Windows.Forms.Label()
        Me.lblEBT = New System.Windows.Forms.Label()
        Me.tmrCooldown = New System.Windows.Forms.Timer(Me.components)
        Me.btnCurrentOrder = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnClearPayment = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnTables = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvCart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlApproved.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDeclined.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCoupons.SuspendLayout()
        Me.pnlCoupDetail.SuspendLayout()
        Me.pnlFunctions.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PCCharge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button12)
        Me.Panel1.Controls.Add(Me.txtInput)
        Me.Panel1.Controls.Add(Me.btnHalf)
        Me.Panel1.Controls.Add(Me.btnAmount1)
        Me.Panel1.Controls.Add(Me.btnAmount6)
        Me.Panel1.Controls.Add(Me.btnAmount2)
        Me.Panel1.Controls.Add(Me.btnAmount4)
        Me.Panel1.Controls.Add(Me.btnAmount7)
        Me.Panel1.Controls.Add(Me.btnThird)
        Me.Panel1.Controls.Add(Me.btnAmount5)
        Me.Panel1.Controls.Add(Me.btnAmount8)
        Me.Panel1.Controls.Add(Me.btnAmount3)
        Me.Panel1.Controls.Add(Me.btnAmount9)
        Me.Panel1.Controls.Add(Me.btnExact)
        Me.Panel1.Controls.Add(Me.btnQuarter)
        Me.Panel1.Location = New System.Drawing.Point(654, 268)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(231, 460)
        Me.Panel1.TabIndex = 69
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.Transparent
        Me.Button12.BackgroundImage = CType(resources.GetObject("Button12.BackgroundImage"), System.Drawing.Image)
        Me.Button12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button12.FlatAppearance.BorderSize = 0
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.ForeColor = System.Drawing.Color.White
        Me.Button12.Location = New System.Drawing.Point(117, 73)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(114, 75)
        Me.Button12.TabIndex = 68
        Me.Button12.Tag = "btnColorGreen"
        Me.Button12.Text = "Key In"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'txtInput
        '
        Me.txtInput.Font = New System.Drawing.Font("Segoe UI Light", 34.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInput.Location = New System.Drawing.Point(0, 0)
        Me.txtInput.Name = "txtInput"
        Me.txtInput.Size = New System.Drawing.Size(230, 68)
        Me.txtInput.TabIndex = 12
        Me.txtInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnHalf
        '
        Me.btnHalf.BackColor = System.Drawing.Color.Transparent
        Me.btnHalf.BackgroundImage = CType(resources.GetObject("btnHalf.BackgroundImage"), System.Drawing.Image)
        Me.btnHalf.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHalf.FlatAppearance.BorderSize = 0
        Me.btnHalf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHalf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHalf.ForeColor = System.Drawing.Color.White
        Me.btnHalf.Location = New System.Drawing.Point(156, 385)
        Me.btnHalf.Name = "btnHalf"
        Me.btnHalf.Size = New System.Drawing.Size(75, 75)
        Me.btnHalf.TabIndex = 67
        Me.btnHalf.Tag = "btnColorGreen"
        Me.btnHalf.Text = "$300.00"
        Me.btnHalf.UseVisualStyleBackColor = False
        '
        'btnAmount1
        '
        Me.btnAmount1.BackColor = System.Drawing.Color.Transparent
        Me.btnAmount1.BackgroundImage = CType(resources.GetObject("btnAmount1.BackgroundImage"), System.Drawing.Image)
        Me.btnAmount1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAmount1.FlatAppearance.BorderSize = 0
        Me.btnAmount1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAmount1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAmount1.ForeColor = System.Drawing.Color.White
        Me.btnAmount1.Location = New System.Drawing.Point(0, 151)
        Me.btnAmount1.Name = "btnAmount1"
        Me.btnAmount1.Size = New System.Drawing.Size(75, 75)
        Me.btnAmount1.TabIndex = 55
        Me.btnAmount1.Tag = "btnColorGreen"
        Me.btnAmount1.Text = "$5.00"
        Me.btnAmount1.UseVisualStyleBackColor = False
        '
        'btnAmount6
        '
        Me.btnAmount6.BackColor = System.Drawing.Color.Transparent
        Me.btnAmount6.BackgroundImage = CType(resources.GetObject("btnAmount6.BackgroundImage"), System.Drawing.Image)
        Me.btnAmount6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAmount6.FlatAppearance.BorderSize = 0
        Me.btnAmount6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAmount6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAmount6.ForeColor = System.Drawing.Color.White
        Me.btnAmount6.Location = New System.Drawing.Point(78, 307)
        Me.btnAmount6.Name = "btnAmount6"
        Me.btnAmount6.Size = New System.Drawing.Size(75, 75)
        Me.btnAmount6.TabIndex = 66
        Me.btnAmount6.Tag = "btnColorGreen"
        Me.btnAmount6.Text = "$60.00"
        Me.btnAmount6.UseVisualStyleBackColor = False
        '
        'btnAmount2
        '
        Me.btnAmount2.BackColor = System.Drawing.Color.Transparent
        Me.btnAmount2.BackgroundImage = CType(resources.GetObject("btnAmount2.BackgroundImage"), System.Drawing.Image)
        Me.btnAmount2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAmount2.FlatAppearance.BorderSize = 0
        Me.btnAmount2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAmount2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAmount2.ForeColor = System.Drawing.Color.White
        Me.btnAmount2.Location = New System.Drawing.Point(0, 229)
        Me.btnAmount2.Name = "btnAmount2"
        Me.btnAmount2.Size = New System.Drawing.Size(75, 75)
        Me.btnAmount2.TabIndex = 56
        Me.btnAmount2.Tag = "btnColorGreen"
        Me.btnAmount2.Text = "$10.00"
        Me.btnAmount2.UseVisualStyleBackColor = False
        '
        'btnAmount4
        '
        Me.btnAmount4.BackColor = System.Drawing.Color.Transparent
        Me.btnAmount4.BackgroundImage = CType(resources.GetObject("btnAmount4.BackgroundImage"), System.Drawing.Image)
        Me.btnAmount4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAmount4.FlatAppearance.BorderSize = 0
        Me.btnAmount4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAmount4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAmount4.ForeColor = System.Drawing.Color.White
        Me.btnAmount4.Location = New System.Drawing.Point(78, 151)
        Me.btnAmount4.Name = "btnAmount4"
        Me.btnAmount4.Size = New System.Drawing.Size(75, 75)
        Me.btnAmount4.TabIndex = 65
        Me.btnAmount4.Tag = "btnColorGreen"
        Me.btnAmount4.Text = "$20.00"
        Me.btnAmount4.UseVisualStyleBackColor = False
        '
        'btnAmount7
        '
        Me.btnAmount7.BackColor = System.Drawing.Color.Transparent
        Me.btnAmount7.BackgroundImage = CType(resources.GetObject("btnAmount7.BackgroundImage"), System.Drawing.Image)
        Me.btnAmount7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAmount7.FlatAppearance.BorderSize = 0
        Me.btnAmount7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAmount7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAmount7.ForeColor = System.Drawing.Color.White
        Me.btnAmount7.Location = New System.Drawing.Point(156, 151)
        Me.btnAmount7.Name = "btnAmount7"
        Me.btnAmount7.Size = New System.Drawing.Size(75, 75)
        Me.btnAmount7.TabIndex = 57
        Me.btnAmount7.Tag = "btnColorGreen"
        Me.btnAmount7.Text = "$40.00"
        Me.btnAmount7.UseVisualStyleBackColor = False
        '
        'btnThird
        '
        Me.btnThird.BackColor = System.Drawing.Color.Transparent
        Me.btnThird.BackgroundImage = CType(resources.GetObject("btnThird.BackgroundImage"), System.Drawing.Image)
        Me.btnThird.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnThird.FlatAppearance.BorderSize = 0
        Me.btnThird.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnThird.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnThird.ForeColor = System.Drawing.Color.White
        Me.btnThird.Location = New System.Drawing.Point(78, 385)
        Me.btnThird.Name = "btnThird"
        Me.btnThird.Size = New System.Drawing.Size(75, 75)
        Me.btnThird.TabIndex = 64
        Me.btnThird.Tag = "btnColorGreen"
        Me.btnThird.Text = "$200.00"
        Me.btnThird.UseVisualStyleBackColor = False
        '
        'btnAmount5
        '
        Me.btnAmount5.BackColor = System.Drawing.Color.Transparent
        Me.btnAmount5.BackgroundImage = CType(resources.GetObject("btnAmount5.BackgroundImage"), System.Drawing.Image)
        Me.btnAmount5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAmount5.FlatAppearance.BorderSize = 0
        Me.btnAmount5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAmount5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAmount5.ForeColor = System.Drawing.Color.White
        Me.btnAmount5.Location = New System.Drawing.Point(78, 229)
        Me.btnAmount5.Name = "btnAmount5"
        Me.btnAmount5.Size = New System.Drawing.Size(75, 75)
        Me.btnAmount5.TabIndex = 58
        Me.btnAmount5.Tag = "btnColorGreen"
        Me.btnAmount5.Text = "$30.00"
        Me.btnAmount5.UseVisualStyleBackColor = False
        '
        'btnAmount8
        '
        Me.btnAmount8.BackColor = System.Drawing.Color.Transparent
        Me.btnAmount8.BackgroundImage = CType(resources.GetObject("btnAmount8.BackgroundImage"), System.Drawing.Image)
        Me.btnAmount8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAmount8.FlatAppearance.BorderSize = 0
        Me.btnAmount8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAmount8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAmount8.ForeColor = System.Drawing.Color.White
        Me.btnAmount8.Location = New System.Drawing.Point(156, 229)
        Me.btnAmount8.Name = "btnAmount8"
        Me.btnAmount8.Size = New System.Drawing.Size(75, 75)
        Me.btnAmount8.TabIndex = 63
        Me.btnAmount8.Tag = "btnColorGreen"
        Me.btnAmount8.Text = "$50.00"
        Me.btnAmount8.UseVisualStyleBackColor = False
        '
        'btnAmount3
        '
        Me.btnAmount3.BackColor = System.Drawing.Color.Transparent
        Me.btnAmount3.BackgroundImage = CType(resources.GetObject("btnAmount3.BackgroundImage"), System.Drawing.Image)
        Me.btnAmount3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAmount3.FlatAppearance.BorderSize = 0
        Me.btnAmount3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAmount3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAmount3.ForeColor = System.Drawing.Color.White
        Me.btnAmount3.Location = New System.Drawing.Point(0, 307)
        Me.btnAmount3.Name = "btnAmount3"
        Me.btnAmount3.Size = New System.Drawing.Size(75, 75)
        Me.btnAmount3.TabIndex = 62
        Me.btnAmount3.Tag = "btnColorGreen"
        Me.btnAmount3.Text = "$15.00"
        Me.btnAmount3.UseVisualStyleBackColor = False
        '
        'btnAmount9
        '
        Me.btnAmount9.BackColor = System.Drawing.Color.Transparent
        Me.btnAmount9.BackgroundImage = CType(resources.GetObject("btnAmount9.BackgroundImage"), System.Drawing.Image)
        Me.btnAmount9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAmount9.FlatAppearance.BorderSize = 0
        Me.btnAmount9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAmount9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAmount9.ForeColor = System.Drawing.Color.White
        Me.btnAmount9.Location = New System.Drawing.Point(156, 307)
        Me.btnAmount9.Name = "btnAmount9"
        Me.btnAmount9.Size = New System.Drawing.Size(75, 75)
        Me.btnAmount9.TabIndex = 60
        Me.btnAmount9.Tag = "btnColorGreen"
        Me.btnAmount9.Text = "$100.00"
        Me.btnAmount9.UseVisualStyleBackColor = False
        '
        'btnExact
        '
        Me.btnExact.BackColor = System.Drawing.Color.Transparent
        Me.btnExact.BackgroundImage = CType(resources.GetObject("btnExact.BackgroundImage"), System.Drawing.Image)
        Me.btnExact.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExact.FlatAppearance.BorderSize = 0
        Me.btnExact.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExact.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExact.ForeColor = System.Drawing.Color.White
        Me.btnExact.Location = New System.Drawing.Point(0, 73)
        Me.btnExact.Name = "btnExact"
        Me.btnExact.Size = New System.Drawing.Size(114, 75)
        Me.btnExact.TabIndex = 59
        Me.btnExact.Tag = "btnColorGreen"
        Me.btnExact.Text = "Exact"
        Me.btnExact.UseVisualStyleBackColor = False
        '
        'btnQuarter
        '
        Me.btnQuarter.BackColor = System.Drawing.Color.Transparent
        Me.btnQuarter.BackgroundImage = CType(resources.GetObject("btnQuarter.BackgroundImage"), System.Drawing.Image)
        Me.btnQuarter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnQuarter.FlatAppearance.BorderSize = 0
        Me.btnQuarter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnQuarter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuarter.ForeColor = System.Drawing.Color.White
        Me.btnQuarter.Location = New System.Drawing.Point(0, 385)
        Me.btnQuarter.Name = "btnQuarter"
        Me.btnQuarter.Size = New System.Drawing.Size(75, 75)
        Me.btnQuarter.TabIndex = 61
        Me.btnQuarter.Tag = "btnColorGreen"
        Me.btnQuarter.Text = "$100.00"
        Me.btnQuarter.UseVisualStyleBackColor = False
        '
        'lblTotal
        '
        Me.lblTotal.Font = New System.Drawing.Font("Segoe UI Light", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.Black
        Me.lblTotal.Location = New System.Drawing.Point(450, 712)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTotal.Size = New System.Drawing.Size(168, 32)
        Me.lblTotal.TabIndex = 18
        Me.lblTotal.Text = "$0.00"
        '
        'lblTaxTotal
        '
        Me.lblTaxTotal.Font = New System.Drawing.Font("Segoe UI Light", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxTotal.ForeColor = System.Drawing.Color.Black
        Me.lblTaxTotal.Location = New System.Drawing.Point(450, 648)
        Me.lblTaxTotal.Name = "lblTaxTotal"
        Me.lblTaxTotal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTaxTotal.Size = New System.Drawing.Size(168, 32)
        Me.lblTaxTotal.TabIndex = 17
        Me.lblTaxTotal.Text = "$0.00"
        '
        'lblSubtotal
        '
        Me.lblSubtotal.Font = New System.Drawing.Font("Segoe UI Light", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubtotal.ForeColor = System.Drawing.Color.Black
        Me.lblSubtotal.Location = New System.Drawing.Point(450, 584)
        Me.lblSubtotal.Name = "lblSubtotal"
        Me.lblSubtotal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSubtotal.Size = New System.Drawing.Size(168, 32)
        Me.lblSubtotal.TabIndex = 16
        Me.lblSubtotal.Text = "$0.00"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI Light", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(320, 712)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(168, 32)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Total:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI Light", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(320, 648)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(168, 32)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Tax:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Light", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(320, 584)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 32)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Subtotal:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI Light", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(654, 723)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(255, 39)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Remaining Balance Due:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBalance
        '
        Me.lblBalance.Font = New System.Drawing.Font("Segoe UI Light", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalance.ForeColor = System.Drawing.Color.Red
        Me.lblBalance.Location = New System.Drawing.Point(845, 723)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblBalance.Size = New System.Drawing.Size(174, 39)
        Me.lblBalance.TabIndex = 23
        Me.lblBalance.Text = "$0.00"
        '
        'dgvCart
        '
        Me.dgvCart.AllowUserToAddRows = False
        Me.dgvCart.AllowUserToDeleteRows = False
        Me.dgvCart.AllowUserToResizeColumns = False
        Me.dgvCart.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Maroon
        Me.dgvCart.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCart.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvCart.BackgroundColor = System.Drawing.Color.White
        Me.dgvCart.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCart.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCart.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCart.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvCart.EnableHeadersVisualStyles = False
        Me.dgvCart.GridColor = System.Drawing.Color.Black
        Me.dgvCart.Location = New System.Drawing.Point(3, 96)
        Me.dgvCart.MultiSelect = False
        Me.dgvCart.Name = "dgvCart"
        Me.dgvCart.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCart.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvCart.RowHeadersVisible = False
        Me.dgvCart.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvCart.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCart.ShowCellErrors = False
        Me.dgvCart.Size = New System.Drawing.Size(635, 483)
        Me.dgvCart.TabIndex = 27
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(239, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(146, 33)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Checkout"
        '
        'pnlApproved
        '
        Me.pnlApproved.Controls.Add(Me.Label9)
        Me.pnlApproved.Controls.Add(Me.PictureBox3)
        Me.pnlApproved.Controls.Add(Me.Label6)
        Me.pnlApproved.Location = New System.Drawing.Point(654, 10)
        Me.pnlApproved.Name = "pnlApproved"
        Me.pnlApproved.Size = New System.Drawing.Size(362, 222)
        Me.pnlApproved.TabIndex = 34
        Me.pnlApproved.Visible = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(0, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(362, 33)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Payment Successful!"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(72, 59)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(219, 22)
        Me.PictureBox3.TabIndex = 35
        Me.PictureBox3.TabStop = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(0, 82)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(362, 140)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Approved !!!"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlDeclined
        '
        Me.pnlDeclined.Controls.Add(Me.PictureBox4)
        Me.pnlDeclined.Controls.Add(Me.lblReason)
        Me.pnlDeclined.Controls.Add(Me.Label10)
        Me.pnlDeclined.Controls.Add(Me.lblDeclined)
        Me.pnlDeclined.Location = New System.Drawing.Point(654, 10)
        Me.pnlDeclined.Name = "pnlDeclined"
        Me.pnlDeclined.Size = New System.Drawing.Size(362, 222)
        Me.pnlDeclined.TabIndex = 37
        Me.pnlDeclined.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(72, 59)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(219, 22)
        Me.PictureBox4.TabIndex = 38
        Me.PictureBox4.TabStop = False
        '
        'lblReason
        '
        Me.lblReason.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReason.Location = New System.Drawing.Point(0, 143)
        Me.lblReason.Name = "lblReason"
        Me.lblReason.Size = New System.Drawing.Size(362, 79)
        Me.lblReason.TabIndex = 37
        Me.lblReason.Text = "Label12"
        Me.lblReason.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(0, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(362, 33)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "Payment Unsuccessful!"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDeclined
        '
        Me.lblDeclined.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeclined.ForeColor = System.Drawing.Color.Red
        Me.lblDeclined.Location = New System.Drawing.Point(0, 82)
        Me.lblDeclined.Name = "lblDeclined"
        Me.lblDeclined.Size = New System.Drawing.Size(362, 57)
        Me.lblDeclined.TabIndex = 35
        Me.lblDeclined.Text = "Transaction Unsuccessful"
        Me.lblDeclined.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTips
        '
        Me.lblTips.Font = New System.Drawing.Font("Segoe UI Light", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTips.ForeColor = System.Drawing.Color.Black
        Me.lblTips.Location = New System.Drawing.Point(450, 680)
        Me.lblTips.Name = "lblTips"
        Me.lblTips.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTips.Size = New System.Drawing.Size(168, 32)
        Me.lblTips.TabIndex = 39
        Me.lblTips.Text = "$0.00"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Segoe UI Light", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(320, 680)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(168, 32)
        Me.Label13.TabIndex = 38
        Me.Label13.Text = "Gratuity:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlCoupons
        '
        Me.pnlCoupons.Controls.Add(Me.pnlCoupDetail)
        Me.pnlCoupons.Controls.Add(Me.Button25)
        Me.pnlCoupons.Controls.Add(Me.Label12)
        Me.pnlCoupons.Controls.Add(Me.flwCoups)
        Me.pnlCoupons.Location = New System.Drawing.Point(3, 96)
        Me.pnlCoupons.Name = "pnlCoupons"
        Me.pnlCoupons.Size = New System.Drawing.Size(635, 483)
        Me.pnlCoupons.TabIndex = 42
        Me.pnlCoupons.Tag = "panelBG"
        Me.pnlCoupons.Visible = False
        '
        'pnlCoupDetail
        '
        Me.pnlCoupDetail.Controls.Add(Me.Button18)
        Me.pnlCoupDetail.Controls.Add(Me.lblDesc)
        Me.pnlCoupDetail.Controls.Add(Me.lblName)
        Me.pnlCoupDetail.Controls.Add(Me.Label16)
        Me.pnlCoupDetail.Controls.Add(Me.Label14)
        Me.pnlCoupDetail.Location = New System.Drawing.Point(0, 73)
        Me.pnlCoupDetail.Name = "pnlCoupDetail"
        Me.pnlCoupDetail.Size = New System.Drawing.Size(635, 410)
        Me.pnlCoupDetail.TabIndex = 34
        Me.pnlCoupDetail.Tag = ""
        Me.pnlCoupDetail.Visible = False
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.White
        Me.Button18.BackgroundImage = CType(resources.GetObject("Button18.BackgroundImage"), System.Drawing.Image)
        Me.Button18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button18.FlatAppearance.BorderSize = 0
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.ForeColor = System.Drawing.Color.White
        Me.Button18.Location = New System.Drawing.Point(517, 320)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(115, 90)
        Me.Button18.TabIndex = 31
        Me.Button18.Text = "Use Coupon"
        Me.Button18.UseVisualStyleBackColor = False
        '
        'lblDesc
        '
        Me.lblDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesc.ForeColor = System.Drawing.Color.Black
        Me.lblDesc.Location = New System.Drawing.Point(239, 157)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(352, 305)
        Me.lblDesc.TabIndex = 38
        Me.lblDesc.Text = "Coupon desc"
        '
        'lblName
        '
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.ForeColor = System.Drawing.Color.Black
        Me.lblName.Location = New System.Drawing.Point(239, 119)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(352, 33)
        Me.lblName.TabIndex = 37
        Me.lblName.Text = "Coupon Name"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(3, 152)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(230, 33)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "Coupon Description:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(3, 119)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(230, 33)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "Coupon Title:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button25
        '
        Me.Button25.BackColor = System.Drawing.Color.White
        Me.Button25.BackgroundImage = CType(resources.GetObject("Button25.BackgroundImage"), System.Drawing.Image)
        Me.Button25.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button25.FlatAppearance.BorderSize = 0
        Me.Button25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button25.ForeColor = System.Drawing.Color.White
        Me.Button25.Location = New System.Drawing.Point(3, 3)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(70, 70)
        Me.Button25.TabIndex = 30
        Me.Button25.Tag = "btnExit"
        Me.Button25.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(635, 70)
        Me.Label12.TabIndex = 32
        Me.Label12.Text = "Coupons"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'flwCoups
        '
        Me.flwCoups.AutoScroll = True
        Me.flwCoups.Location = New System.Drawing.Point(0, 73)
        Me.flwCoups.Name = "flwCoups"
        Me.flwCoups.Size = New System.Drawing.Size(635, 410)
        Me.flwCoups.TabIndex = 33
        '
        'txtTip
        '
        Me.txtTip.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTip.Location = New System.Drawing.Point(134, 3)
        Me.txtTip.Name = "txtTip"
        Me.txtTip.Size = New System.Drawing.Size(236, 38)
        Me.txtTip.TabIndex = 69
        Me.txtTip.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTip.Visible = False
        '
        'lblDiscount
        '
        Me.lblDiscount.Font = New System.Drawing.Font("Segoe UI Light", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiscount.ForeColor = System.Drawing.Color.Black
        Me.lblDiscount.Location = New System.Drawing.Point(450, 616)
        Me.lblDiscount.Name = "lblDiscount"
        Me.lblDiscount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDiscount.Size = New System.Drawing.Size(168, 32)
        Me.lblDiscount.TabIndex = 44
        Me.lblDiscount.Text = "$0.00"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Segoe UI Light", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(320, 616)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(168, 32)
        Me.Label15.TabIndex = 43
        Me.Label15.Text = "Discount:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrderNum
        '
        Me.txtOrderNum.Location = New System.Drawing.Point(386, 22)
        Me.txtOrderNum.Name = "txtOrderNum"
        Me.txtOrderNum.Size = New System.Drawing.Size(100, 20)
        Me.txtOrderNum.TabIndex = 51
        Me.txtOrderNum.Visible = False
        '
        'pnlFunctions
        '
        Me.pnlFunctions.Controls.Add(Me.Button33)
        Me.pnlFunctions.Controls.Add(Me.Button32)
        Me.pnlFunctions.Controls.Add(Me.Button26)
        Me.pnlFunctions.Location = New System.Drawing.Point(3, 306)
        Me.pnlFunctions.Name = "pnlFunctions"
        Me.pnlFunctions.Size = New System.Drawing.Size(115, 276)
        Me.pnlFunctions.TabIndex = 54
        Me.pnlFunctions.Visible = False
        '
        'Button33
        '
        Me.Button33.BackColor = System.Drawing.Color.White
        Me.Button33.BackgroundImage = CType(resources.GetObject("Button33.BackgroundImage"), System.Drawing.Image)
        Me.Button33.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button33.FlatAppearance.BorderSize = 0
        Me.Button33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button33.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button33.ForeColor = System.Drawing.Color.White
        Me.Button33.Location = New System.Drawing.Point(0, 0)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(115, 90)
        Me.Button33.TabIndex = 58
        Me.Button33.Tag = "btnColorBlue"
        Me.Button33.Text = "Add Coupon"
        Me.Button33.UseVisualStyleBackColor = False
        '
        'Button32
        '
        Me.Button32.BackColor = System.Drawing.Color.White
        Me.Button32.BackgroundImage = CType(resources.GetObject("Button32.BackgroundImage"), System.Drawing.Image)
        Me.Button32.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button32.FlatAppearance.BorderSize = 0
        Me.Button32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button32.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button32.ForeColor = System.Drawing.Color.White
        Me.Button32.Location = New System.Drawing.Point(0, 93)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(115, 90)
        Me.Button32.TabIndex = 57
        Me.Button32.Tag = "btnColorBlue"
        Me.Button32.Text = "Redeem Deposit"
        Me.Button32.UseVisualStyleBackColor = False
        '
        'Button26
        '
        Me.Button26.BackColor = System.Drawing.Color.White
        Me.Button26.BackgroundImage = CType(resources.GetObject("Button26.BackgroundImage"), System.Drawing.Image)
        Me.Button26.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button26.FlatAppearance.BorderSize = 0
        Me.Button26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button26.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button26.ForeColor = System.Drawing.Color.White
        Me.Button26.Location = New System.Drawing.Point(0, 186)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(115, 90)
        Me.Button26.TabIndex = 55
        Me.Button26.Tag = "btnColorBlue"
        Me.Button26.Text = "Unapplied Credit Trans"
        Me.Button26.UseVisualStyleBackColor = False
        '
        'tmrFunction
        '
        Me.tmrFunction.Interval = 5000
        '
        'tmrExact
        '
        Me.tmrExact.Enabled = True
        Me.tmrExact.Interval = 1000
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnGiftCertificate)
        Me.Panel2.Controls.Add(Me.btnCash)
        Me.Panel2.Controls.Add(Me.btnCredit)
        Me.Panel2.Controls.Add(Me.btnCheck)
        Me.Panel2.Controls.Add(Me.btnGiftCard)
        Me.Panel2.Controls.Add(Me.btnEBT)
        Me.Panel2.Location = New System.Drawing.Point(899, 268)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(115, 460)
        Me.Panel2.TabIndex = 36
        '
        'btnGiftCertificate
        '
        Me.btnGiftCertificate.BackColor = System.Drawing.Color.White
        Me.btnGiftCertificate.BackgroundImage = My.Resources.Resources.new_giftcert
        Me.btnGiftCertificate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGiftCertificate.FlatAppearance.BorderSize = 0
        Me.btnGiftCertificate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGiftCertificate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGiftCertificate.ForeColor = System.Drawing.Color.White
        Me.btnGiftCertificate.Location = New System.Drawing.Point(0, 279)
        Me.btnGiftCertificate.Name = "btnGiftCertificate"
        Me.btnGiftCertificate.Size = New System.Drawing.Size(115, 90)
        Me.btnGiftCertificate.TabIndex = 30
        Me.btnGiftCertificate.UseVisualStyleBackColor = False
        '
        'btnCash
        '
        Me.btnCash.BackColor = System.Drawing.Color.White
        Me.btnCash.BackgroundImage = CType(resources.GetObject("btnCash.BackgroundImage"), System.Drawing.Image)
        Me.btnCash.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCash.FlatAppearance.BorderSize = 0
        Me.btnCash.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCash.ForeColor = System.Drawing.Color.White
        Me.btnCash.Location = New System.Drawing.Point(0, 0)
        Me.btnCash.Name = "btnCash"
        Me.btnCash.Size = New System.Drawing.Size(115, 90)
        Me.btnCash.TabIndex = 24
        Me.btnCash.UseVisualStyleBackColor = False
        '
        'btnCredit
        '
        Me.btnCredit.BackColor = System.Drawing.Color.White
        Me.btnCredit.BackgroundImage = CType(resources.GetObject("btnCredit.BackgroundImage"), System.Drawing.Image)
        Me.btnCredit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCredit.FlatAppearance.BorderSize = 0
        Me.btnCredit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCredit.ForeColor = System.Drawing.Color.White
        Me.btnCredit.Location = New System.Drawing.Point(0, 93)
        Me.btnCredit.Name = "btnCredit"
        Me.btnCredit.Size = New System.Drawing.Size(115, 90)
        Me.btnCredit.TabIndex = 25
        Me.btnCredit.UseVisualStyleBackColor = False
        '
        'btnCheck
        '
        Me.btnCheck.BackColor = System.Drawing.Color.White
        Me.btnCheck.BackgroundImage = My.Resources.Resources.new_check_small
        Me.btnCheck.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCheck.FlatAppearance.BorderSize = 0
        Me.btnCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCheck.ForeColor = System.Drawing.Color.White
        Me.btnCheck.Location = New System.Drawing.Point(0, 372)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(115, 90)
        Me.btnCheck.TabIndex = 28
        Me.btnCheck.UseVisualStyleBackColor = False
        '
        'btnGiftCard
        '
        Me.btnGiftCard.BackColor = System.Drawing.Color.White
        Me.btnGiftCard.BackgroundImage = My.Resources.Resources.new_giftcard_small
        Me.btnGiftCard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGiftCard.FlatAppearance.BorderSize = 0
        Me.btnGiftCard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGiftCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGiftCard.ForeColor = System.Drawing.Color.White
        Me.btnGiftCard.Location = New System.Drawing.Point(0, 186)
        Me.btnGiftCard.Name = "btnGiftCard"
        Me.btnGiftCard.Size = New System.Drawing.Size(115, 90)
        Me.btnGiftCard.TabIndex = 26
        Me.btnGiftCard.UseVisualStyleBackColor = False
        '
        'btnEBT
        '
        Me.btnEBT.BackColor = System.Drawing.Color.White
        Me.btnEBT.BackgroundImage = My.Resources.Resources.new_ebt
        Me.btnEBT.FlatAppearance.BorderSize = 0
        Me.btnEBT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEBT.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEBT.ForeColor = System.Drawing.Color.White
        Me.btnEBT.Location = New System.Drawing.Point(41, 284)
        Me.btnEBT.Name = "btnEBT"
        Me.btnEBT.Size = New System.Drawing.Size(50, 75)
        Me.btnEBT.TabIndex = 29
        Me.btnEBT.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(654, 235)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(231, 30)
        Me.Label8.TabIndex = 70
        Me.Label8.Text = "Enter Amount"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(899, 235)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(117, 30)
        Me.Label17.TabIndex = 71
        Me.Label17.Text = "Tender"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnEnter
        '
        Me.btnEnter.Location = New System.Drawing.Point(260, 710)
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.Size = New System.Drawing.Size(75, 23)
        Me.btnEnter.TabIndex = 72
        Me.btnEnter.Text = "Button19"
        Me.btnEnter.UseVisualStyleBackColor = True
        Me.btnEnter.Visible = False
        '
        'txtStarting
        '
        Me.txtStarting.Location = New System.Drawing.Point(260, 675)
        Me.txtStarting.Name = "txtStarting"
        Me.txtStarting.Size = New System.Drawing.Size(100, 20)
        Me.txtStarting.TabIndex = 75
        Me.txtStarting.Visible = False
        '
        'txtThird
        '
        Me.txtThird.Location = New System.Drawing.Point(492, 9)
        Me.txtThird.Name = "txtThird"
        Me.txtThird.Size = New System.Drawing.Size(100, 20)
        Me.txtThird.TabIndex = 77
        Me.txtThird.Visible = False
        '
        'txtQuarter
        '
        Me.txtQuarter.Location = New System.Drawing.Point(492, 33)
        Me.txtQuarter.Name = "txtQuarter"
        Me.txtQuarter.Size = New System.Drawing.Size(100, 20)
        Me.txtQuarter.TabIndex = 78
        Me.txtQuarter.Visible = False
        '
        'txtHalf
        '
        Me.txtHalf.Location = New System.Drawing.Point(492, 59)
        Me.txtHalf.Name = "txtHalf"
        Me.txtHalf.Size = New System.Drawing.Size(100, 20)
        Me.txtHalf.TabIndex = 79
        Me.txtHalf.Visible = False
        '
        'PCCharge
        '
        Me.PCCharge.Enabled = True
        Me.PCCharge.Location = New System.Drawing.Point(18, 622)
        Me.PCCharge.Name = "PCCharge"
        Me.PCCharge.OcxState = CType(resources.GetObject("PCCharge.OcxState"), System.Windows.Forms.AxHost.State)
        Me.PCCharge.Size = New System.Drawing.Size(23, 23)
        Me.PCCharge.TabIndex = 48
        '
        'lblEBTTotal
        '
        Me.lblEBTTotal.Font = New System.Drawing.Font("Segoe UI Light", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEBTTotal.ForeColor = System.Drawing.Color.Black
        Me.lblEBTTotal.Location = New System.Drawing.Point(450, 744)
        Me.lblEBTTotal.Name = "lblEBTTotal"
        Me.lblEBTTotal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblEBTTotal.Size = New System.Drawing.Size(168, 32)
        Me.lblEBTTotal.TabIndex = 83
        Me.lblEBTTotal.Text = "$0.00"
        Me.lblEBTTotal.Visible = False
        '
        'lblEBT
        '
        Me.lblEBT.Font = New System.Drawing.Font("Segoe UI Light", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEBT.ForeColor = System.Drawing.Color.Black
        Me.lblEBT.Location = New System.Drawing.Point(320, 744)
        Me.lblEBT.Name = "lblEBT"
        Me.lblEBT.Size = New System.Drawing.Size(168, 32)
        Me.lblEBT.TabIndex = 82
        Me.lblEBT.Text = "EBT Total:"
        Me.lblEBT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblEBT.Visible = False
        '
        'tmrCooldown
        '
        Me.tmrCooldown.Interval = 3000
        '
        'btnCurrentOrder
        '
        Me.btnCurrentOrder.BackColor = System.Drawing.Color.White
        Me.btnCurrentOrder.BackgroundImage = My.Resources.Resources.back
        Me.btnCurrentOrder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCurrentOrder.FlatAppearance.BorderSize = 0
        Me.btnCurrentOrder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCurrentOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCurrentOrder.ForeColor = System.Drawing.Color.Black
        Me.btnCurrentOrder.Location = New System.Drawing.Point(121, 3)
        Me.btnCurrentOrder.Name = "btnCurrentOrder"
        Me.btnCurrentOrder.Size = New System.Drawing.Size(115, 90)
        Me.btnCurrentOrder.TabIndex = 81
        Me.btnCurrentOrder.Tag = "btnColorOrange"
        Me.btnCurrentOrder.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(121, 675)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(115, 90)
        Me.Button1.TabIndex = 80
        Me.Button1.Tag = "btnColorBlue"
        Me.Button1.Text = "Add To Account"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'btnClearPayment
        '
        Me.btnClearPayment.BackColor = System.Drawing.Color.White
        Me.btnClearPayment.BackgroundImage = CType(resources.GetObject("btnClearPayment.BackgroundImage"), System.Drawing.Image)
        Me.btnClearPayment.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClearPayment.FlatAppearance.BorderSize = 0
        Me.btnClearPayment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearPayment.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearPayment.ForeColor = System.Drawing.Color.White
        Me.btnClearPayment.Location = New System.Drawing.Point(121, 582)
        Me.btnClearPayment.Name = "btnClearPayment"
        Me.btnClearPayment.Size = New System.Drawing.Size(115, 90)
        Me.btnClearPayment.TabIndex = 74
        Me.btnClearPayment.Tag = "btnColorRed"
        Me.btnClearPayment.Text = "Clear Payment"
        Me.btnClearPayment.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.White
        Me.Button4.BackgroundImage = CType(resources.GetObject("Button4.BackgroundImage"), System.Drawing.Image)
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(3, 582)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(115, 90)
        Me.Button4.TabIndex = 53
        Me.Button4.Tag = "btnColorOrange"
        Me.Button4.Text = "Checkout Functions"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.oc_logo_sq
        Me.PictureBox1.InitialImage = My.Resources.Resources.oc_logo_sq
        Me.PictureBox1.Location = New System.Drawing.Point(762, 48)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(145, 145)
        Me.PictureBox1.TabIndex = 33
        Me.PictureBox1.TabStop = False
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
        Me.btnTables.TabIndex = 39
        Me.btnTables.Tag = "btnColorGreen"
        Me.btnTables.UseVisualStyleBackColor = False
        '
        'frmCheckout
        '
        Me.AcceptButton = Me.btnEnter
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnTables)
        Me.Controls.Add(Me.lblEBT)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblDiscount)
        Me.Controls.Add(Me.lblEBTTotal)
        Me.Controls.Add(Me.btnCurrentOrder)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtHalf)
        Me.Controls.Add(Me.txtQuarter)
        Me.Controls.Add(Me.txtThird)
        Me.Controls.Add(Me.btnClearPayment)
        Me.Controls.Add(Me.btnEnter)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.PCCharge)
        Me.Controls.Add(Me.lblTips)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.lblTaxTotal)
        Me.Controls.Add(Me.lblSubtotal)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtStarting)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pnlApproved)
        Me.Controls.Add(Me.pnlDeclined)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtOrderNum)
        Me.Controls.Add(Me.pnlFunctions)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblBalance)
        Me.Controls.Add(Me.pnlCoupons)
        Me.Controls.Add(Me.dgvCart)
        Me.Controls.Add(Me.txtTip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCheckout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Checkout"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvCart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlApproved.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDeclined.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCoupons.ResumeLayout(False)
        Me.pnlCoupDetail.ResumeLayout(False)
        Me.pnlFunctions.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.PCCharge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
