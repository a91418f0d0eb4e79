<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGiftcard_Valutec_Balance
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGiftcard_Valutec_Balance))
        Me.pnlPCCharge = New System.Windows.Forms.Panel()
        Me.PCGift = New AxGiftCard.AxOCXGiftCard()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtissuer = New System.Windows.Forms.TextBox()
        Me.txtTicket = New System.Windows.Forms.TextBox()
        Me.txtCard = New System.Windows.Forms.TextBox()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.pnlCredit = New System.Windows.Forms.Panel()
        Me.pnlManualBtn = New System.Windows.Forms.Panel()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblCredit = New System.Windows.Forms.Label()
        Me.btnAuthorize = New System.Windows.Forms.Button()
        Me.txtCredit = New System.Windows.Forms.TextBox()
        Me.tmrInput = New System.Windows.Forms.Timer(Me.components)
        Me.tmrReset = New System.Windows.Forms.Timer(Me.components)
        Me.pnlPCCharge.SuspendLayout()
        CType(Me.PCGift, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCredit.SuspendLayout()
        Me.pnlManualBtn.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlPCCharge
        '
        Me.pnlPCCharge.Controls.Add(Me.PCGift)
        Me.pnlPCCharge.Controls.Add(Me.Label4)
        Me.pnlPCCharge.Controls.Add(Me.txtissuer)
        Me.pnlPCCharge.Controls.Add(Me.txtTicket)
        Me.pnlPCCharge.Controls.Add(Me.txtCard)
        Me.pnlPCCharge.Controls.Add(Me.Button27)
        Me.pnlPCCharge.Controls.Add(Me.Button28)
        Me.pnlPCCharge.Location = New System.Drawing.Point(0, 0)
        Me.pnlPCCharge.Name = "pnlPCCharge"
        Me.pnlPCCharge.Size = New System.Drawing.Size(343, 352)
        Me.pnlPCCharge.TabIndex = 48
        '
        'PCGift
        '
        Me.PCGift.Enabled = True
        Me.PCGift.Location = New System.Drawing.Point(135, 283)
        Me.PCGift.Name = "PCGift"
        Me.PCGift.OcxState = CType(resources.GetObject("PCGift.OcxState"), System.Windows.Forms.AxHost.State)
        Me.PCGift.Size = New System.Drawing.Size(23, 23)
        Me.PCGift.TabIndex = 53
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
        Me.Button27.BackgroundImage = My.Resources.Resources.menu_button_green2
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
        Me.Button28.BackgroundImage = My.Resources.Resources.back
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
        Me.pnlCredit.Controls.Add(Me.pnlManualBtn)
        Me.pnlCredit.Controls.Add(Me.PictureBox2)
        Me.pnlCredit.Controls.Add(Me.lblCredit)
        Me.pnlCredit.Controls.Add(Me.btnAuthorize)
        Me.pnlCredit.Controls.Add(Me.txtCredit)
        Me.pnlCredit.Location = New System.Drawing.Point(0, 0)
        Me.pnlCredit.Name = "pnlCredit"
        Me.pnlCredit.Size = New System.Drawing.Size(343, 352)
        Me.pnlCredit.TabIndex = 49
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
        Me.Button13.BackgroundImage = My.Resources.Resources.menu_button_red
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
        Me.Button1.BackgroundImage = My.Resources.Resources.menu_button_blue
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
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.ajaxloader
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
        'tmrInput
        '
        Me.tmrInput.Enabled = True
        Me.tmrInput.Interval = 1000
        '
        'tmrReset
        '
        Me.tmrReset.Interval = 3000
        '
        'frmGiftcard_Valutec_Balance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(343, 352)
        Me.Controls.Add(Me.pnlCredit)
        Me.Controls.Add(Me.pnlPCCharge)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(662, 10)
        Me.Name = "frmGiftcard_Valutec_Balance"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmCredit_Charge"
        Me.TopMost = True
        Me.pnlPCCharge.ResumeLayout(False)
        Me.pnlPCCharge.PerformLayout()
        CType(Me.PCGift, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCredit.ResumeLayout(False)
        Me.pnlCredit.PerformLayout()
        Me.pnlManualBtn.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlPCCharge As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtissuer As System.Windows.Forms.TextBox
    Friend WithEvents txtTicket As System.Windows.Forms.TextBox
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
    Friend WithEvents PCGift As AxGiftCard.AxOCXGiftCard
End Class
