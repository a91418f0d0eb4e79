<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreditAuth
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreditAuth))
        Me.Label84 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblCredit = New System.Windows.Forms.Label()
        Me.Button174 = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlSwipe = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtCard = New System.Windows.Forms.TextBox()
        Me.txtIssuer = New System.Windows.Forms.TextBox()
        Me.btnAuthorize = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtZipcode = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtExpDate = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.tmrCard = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.PCCharge = New AxEvveTia.AxOCXEvveTia()
        Me.Button2 = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSwipe.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PCCharge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label84
        '
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label84.Location = New System.Drawing.Point(12, 21)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(376, 25)
        Me.Label84.TabIndex = 5
        Me.Label84.Text = "Authorize Credit Card"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.ajaxloader
        Me.PictureBox1.Image = My.Resources.Resources.ajaxloader
        Me.PictureBox1.Location = New System.Drawing.Point(79, 86)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(219, 22)
        Me.PictureBox1.TabIndex = 38
        Me.PictureBox1.TabStop = False
        '
        'lblCredit
        '
        Me.lblCredit.BackColor = System.Drawing.Color.Transparent
        Me.lblCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCredit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.lblCredit.Location = New System.Drawing.Point(0, 46)
        Me.lblCredit.Name = "lblCredit"
        Me.lblCredit.Size = New System.Drawing.Size(371, 33)
        Me.lblCredit.TabIndex = 37
        Me.lblCredit.Text = "Please Swipe Card"
        Me.lblCredit.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button174
        '
        Me.Button174.BackColor = System.Drawing.Color.Transparent
        Me.Button174.BackgroundImage = My.Resources.Resources.menu_button_blue
        Me.Button174.FlatAppearance.BorderSize = 0
        Me.Button174.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button174.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button174.ForeColor = System.Drawing.Color.White
        Me.Button174.Location = New System.Drawing.Point(15, 222)
        Me.Button174.Name = "Button174"
        Me.Button174.Size = New System.Drawing.Size(122, 66)
        Me.Button174.TabIndex = 39
        Me.Button174.Text = "Manually Enter"
        Me.Button174.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.BackgroundImage = My.Resources.Resources.menu_button_red
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(263, 222)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(122, 66)
        Me.btnCancel.TabIndex = 40
        Me.btnCancel.Text = "Skip"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'pnlSwipe
        '
        Me.pnlSwipe.BackColor = System.Drawing.Color.White
        Me.pnlSwipe.Controls.Add(Me.lblCredit)
        Me.pnlSwipe.Controls.Add(Me.PictureBox1)
        Me.pnlSwipe.Location = New System.Drawing.Point(12, 49)
        Me.pnlSwipe.Name = "pnlSwipe"
        Me.pnlSwipe.Size = New System.Drawing.Size(373, 239)
        Me.pnlSwipe.TabIndex = 41
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.txtCard)
        Me.Panel2.Controls.Add(Me.txtIssuer)
        Me.Panel2.Controls.Add(Me.btnAuthorize)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.txtZipcode)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.txtExpDate)
        Me.Panel2.Controls.Add(Me.txtName)
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Location = New System.Drawing.Point(15, 49)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(370, 239)
        Me.Panel2.TabIndex = 42
        '
        'txtCard
        '
        Me.txtCard.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCard.Location = New System.Drawing.Point(6, 16)
        Me.txtCard.Name = "txtCard"
        Me.txtCard.Size = New System.Drawing.Size(216, 21)
        Me.txtCard.TabIndex = 67
        '
        'txtIssuer
        '
        Me.txtIssuer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIssuer.Location = New System.Drawing.Point(212, 247)
        Me.txtIssuer.MaxLength = 4
        Me.txtIssuer.Name = "txtIssuer"
        Me.txtIssuer.Size = New System.Drawing.Size(56, 21)
        Me.txtIssuer.TabIndex = 65
        '
        'btnAuthorize
        '
        Me.btnAuthorize.BackColor = System.Drawing.Color.Transparent
        Me.btnAuthorize.BackgroundImage = My.Resources.Resources.menu_button_blue
        Me.btnAuthorize.FlatAppearance.BorderSize = 0
        Me.btnAuthorize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAuthorize.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAuthorize.ForeColor = System.Drawing.Color.White
        Me.btnAuthorize.Location = New System.Drawing.Point(243, 170)
        Me.btnAuthorize.Name = "btnAuthorize"
        Me.btnAuthorize.Size = New System.Drawing.Size(122, 66)
        Me.btnAuthorize.TabIndex = 43
        Me.btnAuthorize.Text = "Authorize"
        Me.btnAuthorize.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(3, 80)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(162, 13)
        Me.Label11.TabIndex = 64
        Me.Label11.Text = "Zipcode (requried for Visa):"
        '
        'txtZipcode
        '
        Me.txtZipcode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZipcode.Location = New System.Drawing.Point(6, 96)
        Me.txtZipcode.Name = "txtZipcode"
        Me.txtZipcode.Size = New System.Drawing.Size(101, 21)
        Me.txtZipcode.TabIndex = 63
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "Card Number"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(3, 120)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(142, 13)
        Me.Label20.TabIndex = 60
        Me.Label20.Text = "Expiration Date (MMYY)"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(3, 40)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(87, 13)
        Me.Label21.TabIndex = 61
        Me.Label21.Text = "Name on Card"
        '
        'txtExpDate
        '
        Me.txtExpDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExpDate.Location = New System.Drawing.Point(6, 136)
        Me.txtExpDate.MaxLength = 4
        Me.txtExpDate.Name = "txtExpDate"
        Me.txtExpDate.Size = New System.Drawing.Size(56, 21)
        Me.txtExpDate.TabIndex = 56
        '
        'txtName
        '
        Me.txtName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(6, 56)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(184, 21)
        Me.txtName.TabIndex = 57
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.menu_button
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.Location = New System.Drawing.Point(2, 170)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(122, 66)
        Me.Button3.TabIndex = 66
        Me.Button3.Text = "Go Back"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'tmrCard
        '
        Me.tmrCard.Enabled = True
        Me.tmrCard.Interval = 700
        '
        'Timer2
        '
        Me.Timer2.Interval = 6000
        '
        'PCCharge
        '
        Me.PCCharge.Enabled = True
        Me.PCCharge.Location = New System.Drawing.Point(353, 20)
        Me.PCCharge.Name = "PCCharge"
        Me.PCCharge.OcxState = CType(resources.GetObject("PCCharge.OcxState"), System.Windows.Forms.AxHost.State)
        Me.PCCharge.Size = New System.Drawing.Size(23, 23)
        Me.PCCharge.TabIndex = 49
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.menu_button
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(139, 222)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(122, 66)
        Me.Button2.TabIndex = 50
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'frmCreditAuth
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Yellow
        Me.BackgroundImage = My.Resources.Resources.password2
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.Controls.Add(Me.PCCharge)
        Me.Controls.Add(Me.Label84)
        Me.Controls.Add(Me.Button174)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.pnlSwipe)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCreditAuth"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmCreditAuth"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Yellow
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSwipe.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PCCharge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblCredit As System.Windows.Forms.Label
    Friend WithEvents Button174 As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlSwipe As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtZipcode As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtExpDate As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents tmrCard As System.Windows.Forms.Timer
    Friend WithEvents btnAuthorize As System.Windows.Forms.Button
    Friend WithEvents txtIssuer As System.Windows.Forms.TextBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents PCCharge As AxEvveTia.AxOCXEvveTia
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents txtCard As System.Windows.Forms.TextBox
End Class
