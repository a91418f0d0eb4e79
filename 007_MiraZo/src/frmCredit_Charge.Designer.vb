<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCredit_Charge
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCredit_Charge))
        Me.pnlPCCharge = New System.Windows.Forms.Panel()
        Me.PCCharge = New AxEvveTia.AxOCXEvveTia()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtZipcode = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtissuer = New System.Windows.Forms.TextBox()
        Me.txtTicket = New System.Windows.Forms.TextBox()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtExpDate = New System.Windows.Forms.TextBox()
        Me.txtCard = New System.Windows.Forms.TextBox()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.pnlCredit = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblCredit = New System.Windows.Forms.Label()
        Me.btnAuthorize = New System.Windows.Forms.Button()
        Me.txtCredit = New System.Windows.Forms.TextBox()
        Me.pnlManualBtn = New System.Windows.Forms.Panel()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.tmrInput = New System.Windows.Forms.Timer(Me.components)
        Me.tmrReset = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTimeout = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTrout = New System.Windows.Forms.Timer(Me.components)
        Me.pnlPCCharge.SuspendLayout()
        CType(Me.PCCharge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCredit.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlManualBtn.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlPCCharge
        '
        Me.pnlPCCharge.Controls.Add(Me.PCCharge)
        Me.pnlPCCharge.Controls.Add(Me.Label11)
        Me.pnlPCCharge.Controls.Add(Me.txtZipcode)
        Me.pnlPCCharge.Controls.Add(Me.Label22)
        Me.pnlPCCharge.Controls.Add(Me.Label21)
        Me.pnlPCCharge.Controls.Add(Me.Label20)
        Me.pnlPCCharge.Controls.Add(Me.Label4)
        Me.pnlPCCharge.Controls.Add(Me.txtissuer)
        Me.pnlPCCharge.Controls.Add(Me.txtTicket)
        Me.pnlPCCharge.Controls.Add(Me.txtAmount)
        Me.pnlPCCharge.Controls.Add(Me.txtName)
        Me.pnlPCCharge.Controls.Add(Me.txtExpDate)
        Me.pnlPCCharge.Controls.Add(Me.txtCard)
        Me.pnlPCCharge.Controls.Add(Me.Button27)
        Me.pnlPCCharge.Controls.Add(Me.Button28)
        Me.pnlPCCharge.Location = New System.Drawing.Point(0, 0)
        Me.pnlPCCharge.Name = "pnlPCCharge"
        Me.pnlPCCharge.Size = New System.Drawing.Size(343, 352)
        Me.pnlPCCharge.TabIndex = 48
        '
        'PCCharge
        '
        Me.PCCharge.Enabled = True
        Me.PCCharge.Location = New System.Drawing.Point(145, 317)
        Me.PCCharge.Name = "PCCharge"
        Me.PCCharge.OcxState = CType(resources.GetObject("PCCharge.OcxState"), System.Windows.Forms.AxHost.State)
        Me.PCCharge.Size = New System.Drawing.Size(23, 23)
        Me.PCCharge.TabIndex = 50
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(61, 176)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(162, 13)
        Me.Label11.TabIndex = 54
        Me.Label11.Text = "Zipcode (requried for Visa):"
        '
        'txtZipcode
        '
        Me.txtZipcode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZipcode.Location = New System.Drawing.Point(64, 192)
        Me.txtZipcode.Name = "txtZipcode"
        Me.txtZipcode.Size = New System.Drawing.Size(101, 21)
        Me.txtZipcode.TabIndex = 53
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(61, 216)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(49, 13)
        Me.Label22.TabIndex = 52
        Me.Label22.Text = "Amount"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(60, 136)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(87, 13)
        Me.Label21.TabIndex = 51
        Me.Label21.Text = "Name on Card"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(60, 96)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(142, 13)
        Me.Label20.TabIndex = 50
        Me.Label20.Text = "Expiration Date (MMYY)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(60, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "Card Number"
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
        'txtAmount
        '
        Me.txtAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmount.Location = New System.Drawing.Point(65, 232)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.ReadOnly = True
        Me.txtAmount.Size = New System.Drawing.Size(100, 21)
        Me.txtAmount.TabIndex = 47
        '
        'txtName
        '
        Me.txtName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(63, 152)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(184, 21)
        Me.txtName.TabIndex = 46
        '
        'txtExpDate
        '
        Me.txtExpDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExpDate.Location = New System.Drawing.Point(63, 112)
        Me.txtExpDate.MaxLength = 4
        Me.txtExpDate.Name = "txtExpDate"
        Me.txtExpDate.Size = New System.Drawing.Size(56, 21)
        Me.txtExpDate.TabIndex = 45
        '
        'txtCard
        '
        Me.txtCard.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCard.Location = New System.Drawing.Point(63, 72)
        Me.txtCard.Name = "txtCard"
        Me.txtCard.Size = New System.Drawing.Size(216, 21)
        Me.txtCard.TabIndex = 43
        '
        'Button27
        '
        Me.Button27.BackColor = System.Drawing.Color.White
        Me.Button27.BackgroundImage = CType(resources.GetObject("Button27.BackgroundImage"), System.Drawing.Image)
        Me.Button27.FlatAppearance.BorderSize = 0
        Me.Button27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button27.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button27.ForeColor = System.Drawing.Color.White
        Me.Button27.Location = New System.Drawing.Point(216, 283)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(122, 66)
        Me.Button27.TabIndex = 42
        Me.Button27.Text = "Authorize"
        Me.Button27.UseVisualStyleBackColor = False
        '
        'Button28
        '
        Me.Button28.BackColor = System.Drawing.Color.White
        Me.Button28.BackgroundImage = CType(resources.GetObject("Button28.BackgroundImage"), System.Drawing.Image)
        Me.Button28.FlatAppearance.BorderSize = 0
        Me.Button28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button28.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button28.ForeColor = System.Drawing.Color.White
        Me.Button28.Location = New System.Drawing.Point(3, 283)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(122, 66)
        Me.Button28.TabIndex = 41
        Me.Button28.UseVisualStyleBackColor = False
        '
        'pnlCredit
        '
        Me.pnlCredit.Controls.Add(Me.PictureBox2)
        Me.pnlCredit.Controls.Add(Me.lblCredit)
        Me.pnlCredit.Controls.Add(Me.btnAuthorize)
        Me.pnlCredit.Controls.Add(Me.txtCredit)
        Me.pnlCredit.Controls.Add(Me.pnlManualBtn)
        Me.pnlCredit.Location = New System.Drawing.Point(0, 0)
        Me.pnlCredit.Name = "pnlCredit"
        Me.pnlCredit.Size = New System.Drawing.Size(343, 352)
        Me.pnlCredit.TabIndex = 49
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(60, 157)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(219, 22)
        Me.PictureBox2.TabIndex = 32
        Me.PictureBox2.TabStop = False
        '
        'lblCredit
        '
        Me.lblCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCredit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.lblCredit.Location = New System.Drawing.Point(0, 82)
        Me.lblCredit.Name = "lblCredit"
        Me.lblCredit.Size = New System.Drawing.Size(343, 33)
        Me.lblCredit.TabIndex = 30
        Me.lblCredit.Text = "Please Swipe Card"
        Me.lblCredit.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnAuthorize
        '
        Me.btnAuthorize.Location = New System.Drawing.Point(71, 368)
        Me.btnAuthorize.Name = "btnAuthorize"
        Me.btnAuthorize.Size = New System.Drawing.Size(149, 52)
        Me.btnAuthorize.TabIndex = 2
        Me.btnAuthorize.Text = "Authorize"
        Me.btnAuthorize.UseVisualStyleBackColor = True
        '
        'txtCredit
        '
        Me.txtCredit.Location = New System.Drawing.Point(11, -26)
        Me.txtCredit.Name = "txtCredit"
        Me.txtCredit.Size = New System.Drawing.Size(309, 20)
        Me.txtCredit.TabIndex = 1
        Me.txtCredit.UseSystemPasswordChar = True
        '
        'pnlManualBtn
        '
        Me.pnlManualBtn.Controls.Add(Me.Button13)
        Me.pnlManualBtn.Controls.Add(Me.Button1)
        Me.pnlManualBtn.Location = New System.Drawing.Point(0, 246)
        Me.pnlManualBtn.Name = "pnlManualBtn"
        Me.pnlManualBtn.Size = New System.Drawing.Size(343, 106)
        Me.pnlManualBtn.TabIndex = 46
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.White
        Me.Button13.BackgroundImage = CType(resources.GetObject("Button13.BackgroundImage"), System.Drawing.Image)
        Me.Button13.FlatAppearance.BorderSize = 0
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.ForeColor = System.Drawing.Color.White
        Me.Button13.Location = New System.Drawing.Point(17, 19)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(122, 66)
        Me.Button13.TabIndex = 34
        Me.Button13.Text = "Cancel"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(205, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(122, 66)
        Me.Button1.TabIndex = 33
        Me.Button1.Text = "Manual Card Entry"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'tmrInput
        '
        Me.tmrInput.Enabled = True
        Me.tmrInput.Interval = 1000
        '
        'tmrReset
        '
        Me.tmrReset.Interval = 3000
        '
        'tmrTimeout
        '
        Me.tmrTimeout.Interval = 240000
        '
        'tmrTrout
        '
        Me.tmrTrout.Interval = 2000
        '
        'frmCredit_Charge
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(343, 352)
        Me.Controls.Add(Me.pnlCredit)
        Me.Controls.Add(Me.pnlPCCharge)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(662, 10)
        Me.Name = "frmCredit_Charge"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmCredit_Charge"
        Me.TopMost = True
        Me.pnlPCCharge.ResumeLayout(False)
        Me.pnlPCCharge.PerformLayout()
        CType(Me.PCCharge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCredit.ResumeLayout(False)
        Me.pnlCredit.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlManualBtn.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlPCCharge As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtZipcode As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtissuer As System.Windows.Forms.TextBox
    Friend WithEvents txtTicket As System.Windows.Forms.TextBox
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtExpDate As System.Windows.Forms.TextBox
    Friend WithEvents txtCard As System.Windows.Forms.TextBox
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents pnlCredit As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblCredit As System.Windows.Forms.Label
    Friend WithEvents btnAuthorize As System.Windows.Forms.Button
    Friend WithEvents txtCredit As System.Windows.Forms.TextBox
    Friend WithEvents pnlManualBtn As System.Windows.Forms.Panel
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents tmrInput As System.Windows.Forms.Timer
    Friend WithEvents tmrReset As System.Windows.Forms.Timer
    Friend WithEvents PCCharge As AxEvveTia.AxOCXEvveTia
    Friend WithEvents tmrTimeout As System.Windows.Forms.Timer
    Friend WithEvents tmrTrout As System.Windows.Forms.Timer
End Class
