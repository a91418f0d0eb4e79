Partial Class frmSpecial
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSpecial))
        Me.lblSpecial = New System.Windows.Forms.Label()
        Me.dgvCart = New System.Windows.Forms.DataGridView()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnMod6 = New System.Windows.Forms.Button()
        Me.btnMod5 = New System.Windows.Forms.Button()
        Me.btnMod4 = New System.Windows.Forms.Button()
        Me.btnMod3 = New System.Windows.Forms.Button()
        Me.btnMod2 = New System.Windows.Forms.Button()
        Me.btnMod1 = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.btnMenu34 = New System.Windows.Forms.Button()
        Me.btnMenu35 = New System.Windows.Forms.Button()
        Me.btnMenu33 = New System.Windows.Forms.Button()
        Me.btnMenu32 = New System.Windows.Forms.Button()
        Me.btnMenu29 = New System.Windows.Forms.Button()
        Me.btnMenu30 = New System.Windows.Forms.Button()
        Me.btnMenu28 = New System.Windows.Forms.Button()
        Me.btnMenu27 = New System.Windows.Forms.Button()
        Me.btnMenu24 = New System.Windows.Forms.Button()
        Me.btnMenu25 = New System.Windows.Forms.Button()
        Me.btnMenu23 = New System.Windows.Forms.Button()
        Me.btnMenu22 = New System.Windows.Forms.Button()
        Me.btnMenu19 = New System.Windows.Forms.Button()
        Me.btnMenu20 = New System.Windows.Forms.Button()
        Me.btnMenu18 = New System.Windows.Forms.Button()
        Me.btnMenu17 = New System.Windows.Forms.Button()
        Me.btnMenu14 = New System.Windows.Forms.Button()
        Me.btnMenu15 = New System.Windows.Forms.Button()
        Me.btnMenu13 = New System.Windows.Forms.Button()
        Me.btnMenu12 = New System.Windows.Forms.Button()
        Me.btnMenu9 = New System.Windows.Forms.Button()
        Me.btnMenu10 = New System.Windows.Forms.Button()
        Me.btnMenu8 = New System.Windows.Forms.Button()
        Me.btnMenu7 = New System.Windows.Forms.Button()
        Me.btnMenu31 = New System.Windows.Forms.Button()
        Me.btnMenu26 = New System.Windows.Forms.Button()
        Me.btnMenu21 = New System.Windows.Forms.Button()
        Me.btnMenu16 = New System.Windows.Forms.Button()
        Me.btnMenu11 = New System.Windows.Forms.Button()
        Me.btnMenu6 = New System.Windows.Forms.Button()
        Me.btnMenu4 = New System.Windows.Forms.Button()
        Me.btnMenu5 = New System.Windows.Forms.Button()
        Me.btnMenu3 = New System.Windows.Forms.Button()
        Me.btnMenu2 = New System.Windows.Forms.Button()
        Me.btnMenu1 = New System.Windows.Forms.Button()
        Me.pnlOptions = New System.Windows.Forms.Panel()
        Me.btnSizeType10 = New System.Windows.Forms.Button()
        Me.btnSizeType9 = New System.Windows.Forms.Button()
        Me.btnSizeType8 = New System.Windows.Forms.Button()
        Me.btnSizeType7 = New System.Windows.Forms.Button()
        Me.btnSizeType6 = New System.Windows.Forms.Button()
        Me.btnSizeType5 = New System.Windows.Forms.Button()
        Me.btnOption3 = New System.Windows.Forms.Button()
        Me.btnSizeType4 = New System.Windows.Forms.Button()
        Me.btnSizeType3 = New System.Windows.Forms.Button()
        Me.btnSizeType2 = New System.Windows.Forms.Button()
        Me.btnSizeType1 = New System.Windows.Forms.Button()
        Me.btnOptions36 = New System.Windows.Forms.Button()
        Me.btnOptions30 = New System.Windows.Forms.Button()
        Me.btnOptions24 = New System.Windows.Forms.Button()
        Me.btnOptions18 = New System.Windows.Forms.Button()
        Me.btnOptions12 = New System.Windows.Forms.Button()
        Me.btnOptions6 = New System.Windows.Forms.Button()
        Me.btnOptions35 = New System.Windows.Forms.Button()
        Me.btnOptions29 = New System.Windows.Forms.Button()
        Me.btnOptions23 = New System.Windows.Forms.Button()
        Me.btnOptions17 = New System.Windows.Forms.Button()
        Me.btnOptions11 = New System.Windows.Forms.Button()
        Me.btnOptions5 = New System.Windows.Forms.Button()
        Me.btnOptions34 = New System.Windows.Forms.Button()
        Me.btnOptions28 = New System.Windows.Forms.Button()
        Me.btnOptions22 = New System.Windows.Forms.Button()
        Me.btnOptions16 = New System.Windows.Forms.Button()
        Me.btnOptions10 = New System.Windows.Forms.Button()
        Me.btnOptions4 = New System.Windows.Forms.Button()
        Me.btnOptions33 = New System.Windows.Forms.Button()
        Me.btnOptions27 = New System.Windows.Forms.Button()
        Me.btnOptions21 = New System.Windows.Forms.Button()
        Me.btnOptions15 = New System.Windows.Forms.Button()
        Me.btnOptions9 = New System.Windows.Forms.Button()
        Me.btnOptions3 = New System.Windows.Forms.Button()
        Me.btnOptions32 = New System.Windows.Forms.Button()
        Me.btnOptions26 = New System.Windows.Forms.Button()
        Me.btnOptions20 = New System.Windows.Forms.Button()
        Me.btnOptions14 = New System.Windows.Forms.Button()
        Me.btnOptions8 = New System.Windows.Forms.Button()
        Me.btnOptions2 = New System.Windows.Forms.Button()
        Me.btnOptions31 = New System.Windows.Forms.Button()
        Me.btnOptions25 = New System.Windows.Forms.Button()
        Me.btnOptions19 = New System.Windows.Forms.Button()
        Me.btnOptions13 = New System.Windows.Forms.Button()
        Me.btnOptions7 = New System.Windows.Forms.Button()
        Me.btnOptions1 = New System.Windows.Forms.Button()
        Me.btnGroup6 = New System.Windows.Forms.Button()
        Me.btnGroup5 = New System.Windows.Forms.Button()
        Me.btnGroup4 = New System.Windows.Forms.Button()
        Me.btnGroup3 = New System.Windows.Forms.Button()
        Me.btnGroup2 = New System.Windows.Forms.Button()
        Me.btnGroup1 = New System.Windows.Forms.Button()
        CType(Me.dgvCart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.pnlOptions.SuspendLayout()
        Me.SuspendLayout()
        'lblSpecial
        Me.lblSpecial.BackColor = System.Drawing.Color.Transparent
        Me.lblSpecial.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecial.Location = New System.Drawing.Point(12, 23)
        Me.lblSpecial.Name = "lblSpecial"
        Me.lblSpecial.Size = New System.Drawing.Size(976, 23)
        Me.lblSpecial.TabIndex = 0
        Me.lblSpecial.Text = "Special Name"
        Me.lblSpecial.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'dgvCart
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
        Me.dgvCart.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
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
        Me.dgvCart.Location = New System.Drawing.Point(672, 96)
        Me.dgvCart.MultiSelect = False
        Me.dgvCart.Name = "dgvCart"
        Me.dgvCart.ReadOnly = True
        Me.dgvCart.RowHeadersVisible = False
        Me.dgvCart.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvCart.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCart.ShowCellErrors = False
        Me.dgvCart.Size = New System.Drawing.Size(337, 478)
        Me.dgvCart.TabIndex = 7
        'Button3
        Me.Button3.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_button_green
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.Location = New System.Drawing.Point(887, 681)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(122, 66)
        Me.Button3.TabIndex = 29
        Me.Button3.Text = "Done with Special"
        Me.Button3.UseVisualStyleBackColor = True
        'Button4
        Me.Button4.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_button_blue
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.White
        Me.Button4.Location = New System.Drawing.Point(759, 681)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(122, 66)
        Me.Button4.TabIndex = 30
        Me.Button4.Text = "Next Item"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        'Button5
        Me.Button5.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_button_red
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.White
        Me.Button5.Location = New System.Drawing.Point(759, 681)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(122, 66)
        Me.Button5.TabIndex = 31
        Me.Button5.Text = "Cancel Special"
        Me.Button5.UseVisualStyleBackColor = True
        'Panel3
        Me.Panel3.Controls.Add(Me.btnMod6)
        Me.Panel3.Controls.Add(Me.btnMod5)
        Me.Panel3.Controls.Add(Me.btnMod4)
        Me.Panel3.Controls.Add(Me.btnMod3)
        Me.Panel3.Controls.Add(Me.btnMod2)
        Me.Panel3.Controls.Add(Me.btnMod1)
        Me.Panel3.Location = New System.Drawing.Point(16, 692)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(609, 55)
        Me.Panel3.TabIndex = 41
        'btnMod6
        Me.btnMod6.BackColor = System.Drawing.Color.Transparent
        Me.btnMod6.BackgroundImage = CType(resources.GetObject("btnMod6.BackgroundImage"), System.Drawing.Image)
        Me.btnMod6.Enabled = False
        Me.btnMod6.FlatAppearance.BorderSize = 0
        Me.btnMod6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMod6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMod6.Location = New System.Drawing.Point(500, 0)
        Me.btnMod6.Name = "btnMod6"
        Me.btnMod6.Size = New System.Drawing.Size(100, 45)
        Me.btnMod6.TabIndex = 24
        Me.btnMod6.UseVisualStyleBackColor = False
        'btnMod5
        Me.btnMod5.BackColor = System.Drawing.Color.Transparent
        Me.btnMod5.BackgroundImage = CType(resources.GetObject("btnMod5.BackgroundImage"), System.Drawing.Image)
        Me.btnMod5.Enabled = False
        Me.btnMod5.FlatAppearance.BorderSize = 0
        Me.btnMod5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMod5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMod5.Location = New System.Drawing.Point(400, 0)
        Me.btnMod5.Name = "btnMod5"
        Me.btnMod5.Size = New System.Drawing.Size(100, 45)
        Me.btnMod5.TabIndex = 23
        Me.btnMod5.UseVisualStyleBackColor = False
        'btnMod4
        Me.btnMod4.BackColor = System.Drawing.Color.Transparent
        Me.btnMod4.BackgroundImage = CType(resources.GetObject("btnMod4.BackgroundImage"), System.Drawing.Image)
        Me.btnMod4.Enabled = False
        Me.btnMod4.FlatAppearance.BorderSize = 0
        Me.btnMod4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMod4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMod4.Location = New System.Drawing.Point(300, 0)
        Me.btnMod4.Name = "btnMod4"
        Me.btnMod4.Size = New System.Drawing.Size(100, 45)
        Me.btnMod4.TabIndex = 22
        Me.btnMod4.UseVisualStyleBackColor = False
        'btnMod3
        Me.btnMod3.BackColor = System.Drawing.Color.Transparent
        Me.btnMod3.BackgroundImage = CType(resources.GetObject("btnMod3.BackgroundImage"), System.Drawing.Image)
        Me.btnMod3.Enabled = False
        Me.btnMod3.FlatAppearance.BorderSize = 0
        Me.btnMod3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMod3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMod3.Location = New System.Drawing.Point(200, 0)
        Me.btnMod3.Name = "btnMod3"
        Me.btnMod3.Size = New System.Drawing.Size(100, 45)
        Me.btnMod3.TabIndex = 21
        Me.btnMod3.UseVisualStyleBackColor = False
        'btnMod2
        Me.btnMod2.BackColor = System.Drawing.Color.Transparent
        Me.btnMod2.BackgroundImage = CType(resources.GetObject("btnMod2.BackgroundImage"), System.Drawing.Image)
        Me.btnMod2.Enabled = False
        Me.btnMod2.FlatAppearance.BorderSize = 0
        Me.btnMod2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMod2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMod2.Location = New System.Drawing.Point(100, 0)
        Me.btnMod2.Name = "btnMod2"
        Me.btnMod2.Size = New System.Drawing.Size(100, 45)
        Me.btnMod2.TabIndex = 20
        Me.btnMod2.UseVisualStyleBackColor = False
        'btnMod1
        Me.btnMod1.BackColor = System.Drawing.Color.Transparent
        Me.btnMod1.BackgroundImage = CType(resources.GetObject("btnMod1.BackgroundImage"), System.Drawing.Image)
        Me.btnMod1.Enabled = False
        Me.btnMod1.FlatAppearance.BorderSize = 0
        Me.btnMod1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMod1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMod1.Location = New System.Drawing.Point(0, 0)
        Me.btnMod1.Name = "btnMod1"
        Me.btnMod1.Size = New System.Drawing.Size(100, 45)
        Me.btnMod1.TabIndex = 19
        Me.btnMod1.UseVisualStyleBackColor = False
        'Panel8
        Me.Panel8.Controls.Add(Me.btnMenu34)
        Me.Panel8.Controls.Add(Me.btnMenu35)
        Me.Panel8.Controls.Add(Me.btnMenu33)
        Me.Panel8.Controls.Add(Me.btnMenu32)
        Me.Panel8.Controls.Add(Me.btnMenu29)
        Me.Panel8.Controls.Add(Me.btnMenu30)
        Me.Panel8.Controls.Add(Me.btnMenu28)
        Me.Panel8.Controls.Add(Me.btnMenu27)
        Me.Panel8.Controls.Add(Me.btnMenu24)
        Me.Panel8.Controls.Add(Me.btnMenu25)
        Me.Panel8.Controls.Add(Me.btnMenu23)
        Me.Panel8.Controls.Add(Me.btnMenu22)
        Me.Panel8.Controls.Add(Me.btnMenu19)
        Me.Panel8.Controls.Add(Me.btnMenu20)
        Me.Panel8.Controls.Add(Me.btnMenu18)
        Me.Panel8.Controls.Add(Me.btnMenu17)
        Me.Panel8.Controls.Add(Me.btnMenu14)
        Me.Panel8.Controls.Add(Me.btnMenu15)
        Me.Panel8.Controls.Add(Me.btnMenu13)
        Me.Panel8.Controls.Add(Me.btnMenu12)
        Me.Panel8.Controls.Add(Me.btnMenu9)
        Me.Panel8.Controls.Add(Me.btnMenu10)
        Me.Panel8.Controls.Add(Me.btnMenu8)
        Me.Panel8.Controls.Add(Me.btnMenu7)
        Me.Panel8.Controls.Add(Me.btnMenu31)
        Me.Panel8.Controls.Add(Me.btnMenu26)
        Me.Panel8.Controls.Add(Me.btnMenu21)
        Me.Panel8.Controls.Add(Me.btnMenu16)
        Me.Panel8.Controls.Add(Me.btnMenu11)
        Me.Panel8.Controls.Add(Me.btnMenu6)
        Me.Panel8.Controls.Add(Me.btnMenu4)
        Me.Panel8.Controls.Add(Me.btnMenu5)
        Me.Panel8.Controls.Add(Me.btnMenu3)
        Me.Panel8.Controls.Add(Me.btnMenu2)
        Me.Panel8.Controls.Add(Me.btnMenu1)
        Me.Panel8.Location = New System.Drawing.Point(16, 96)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(650, 525)
        Me.Panel8.TabIndex = 42
        'btnMenu34
        Me.btnMenu34.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu34.BackgroundImage = CType(resources.GetObject("btnMenu34.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu34.FlatAppearance.BorderSize = 0
        Me.btnMenu34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu34.Location = New System.Drawing.Point(300, 450)
        Me.btnMenu34.Name = "btnMenu34"
        Me.btnMenu34.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu34.TabIndex = 36
        Me.btnMenu34.Text = "Button282"
        Me.btnMenu34.UseVisualStyleBackColor = False
        Me.btnMenu34.Visible = False
        'btnMenu35
        Me.btnMenu35.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu35.BackgroundImage = CType(resources.GetObject("btnMenu35.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu35.FlatAppearance.BorderSize = 0
        Me.btnMenu35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu35.Location = New System.Drawing.Point(400, 450)
        Me.btnMenu35.Name = "btnMenu35"
        Me.btnMenu35.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu35.TabIndex = 35
        Me.btnMenu35.Text = "Button282"
        Me.btnMenu35.UseVisualStyleBackColor = False
        Me.btnMenu35.Visible = False
        'btnMenu33
        Me.btnMenu33.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu33.BackgroundImage = CType(resources.GetObject("btnMenu33.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu33.FlatAppearance.BorderSize = 0
        Me.btnMenu33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu33.Location = New System.Drawing.Point(200, 450)
        Me.btnMenu33.Name = "btnMenu33"
        Me.btnMenu33.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu33.TabIndex = 34
        Me.btnMenu33.Text = "Button314"
        Me.btnMenu33.UseVisualStyleBackColor = False
        Me.btnMenu33.Visible = False
        'btnMenu32
        Me.btnMenu32.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu32.BackgroundImage = CType(resources.GetObject("btnMenu32.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu32.FlatAppearance.BorderSize = 0
        Me.btnMenu32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu32.Location = New System.Drawing.Point(100, 450)
        Me.btnMenu32.Name = "btnMenu32"
        Me.btnMenu32.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu32.TabIndex = 33
        Me.btnMenu32.Text = "Button282"
        Me.btnMenu32.UseVisualStyleBackColor = False
        Me.btnMenu32.Visible = False
        'btnMenu29
        Me.btnMenu29.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu29.BackgroundImage = CType(resources.GetObject("btnMenu29.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu29.FlatAppearance.BorderSize = 0
        Me.btnMenu29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu29.Location = New System.Drawing.Point(300, 375)
        Me.btnMenu29.Name = "btnMenu29"
        Me.btnMenu29.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu29.TabIndex = 32
        Me.btnMenu29.Text = "Button282"
        Me.btnMenu29.UseVisualStyleBackColor = False
        Me.btnMenu29.Visible = False
        'btnMenu30
        Me.btnMenu30.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu30.BackgroundImage = CType(resources.GetObject("btnMenu30.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu30.FlatAppearance.BorderSize = 0
        Me.btnMenu30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu30.Location = New System.Drawing.Point(400, 375)
        Me.btnMenu30.Name = "btnMenu30"
        Me.btnMenu30.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu30.TabIndex = 31
        Me.btnMenu30.Text = "Button282"
        Me.btnMenu30.UseVisualStyleBackColor = False
        Me.btnMenu30.Visible = False
        'btnMenu28
        Me.btnMenu28.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu28.BackgroundImage = CType(resources.GetObject("btnMenu28.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu28.FlatAppearance.BorderSize = 0
        Me.btnMenu28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu28.Location = New System.Drawing.Point(200, 375)
        Me.btnMenu28.Name = "btnMenu28"
        Me.btnMenu28.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu28.TabIndex = 30
        Me.btnMenu28.Text = "Button310"
        Me.btnMenu28.UseVisualStyleBackColor = False
        Me.btnMenu28.Visible = False
        'btnMenu27
        Me.btnMenu27.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu27.BackgroundImage = CType(resources.GetObject("btnMenu27.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu27.FlatAppearance.BorderSize = 0
        Me.btnMenu27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu27.Location = New System.Drawing.Point(100, 375)
        Me.btnMenu27.Name = "btnMenu27"
        Me.btnMenu27.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu27.TabIndex = 29
        Me.btnMenu27.Text = "Button282"
        Me.btnMenu27.UseVisualStyleBackColor = False
        Me.btnMenu27.Visible = False
        'btnMenu24
        Me.btnMenu24.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu24.BackgroundImage = CType(resources.GetObject("btnMenu24.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu24.FlatAppearance.BorderSize = 0
        Me.btnMenu24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu24.Location = New System.Drawing.Point(300, 300)
        Me.btnMenu24.Name = "btnMenu24"
        Me.btnMenu24.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu24.TabIndex = 28
        Me.btnMenu24.Text = "Button282"
        Me.btnMenu24.UseVisualStyleBackColor = False
        Me.btnMenu24.Visible = False
        'btnMenu25
        Me.btnMenu25.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu25.BackgroundImage = CType(resources.GetObject("btnMenu25.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu25.FlatAppearance.BorderSize = 0
        Me.btnMenu25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu25.Location = New System.Drawing.Point(400, 300)
        Me.btnMenu25.Name = "btnMenu25"
        Me.btnMenu25.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu25.TabIndex = 27
        Me.btnMenu25.Text = "Button282"
        Me.btnMenu25.UseVisualStyleBackColor = False
        Me.btnMenu25.Visible = False
        'btnMenu23
        Me.btnMenu23.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu23.BackgroundImage = CType(resources.GetObject("btnMenu23.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu23.FlatAppearance.BorderSize = 0
        Me.btnMenu23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu23.Location = New System.Drawing.Point(200, 300)
        Me.btnMenu23.Name = "btnMenu23"
        Me.btnMenu23.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu23.TabIndex = 26
        Me.btnMenu23.Text = "Button306"
        Me.btnMenu23.UseVisualStyleBackColor = False
        Me.btnMenu23.Visible = False
        'btnMenu22
        Me.btnMenu22.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu22.BackgroundImage = CType(resources.GetObject("btnMenu22.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu22.FlatAppearance.BorderSize = 0
        Me.btnMenu22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu22.Location = New System.Drawing.Point(100, 300)
        Me.btnMenu22.Name = "btnMenu22"
        Me.btnMenu22.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu22.TabIndex = 25
        Me.btnMenu22.Text = "Button282"
        Me.btnMenu22.UseVisualStyleBackColor = False
        Me.btnMenu22.Visible = False
        'btnMenu19
        Me.btnMenu19.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu19.BackgroundImage = CType(resources.GetObject("btnMenu19.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu19.FlatAppearance.BorderSize = 0
        Me.btnMenu19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu19.Location = New System.Drawing.Point(300, 225)
        Me.btnMenu19.Name = "btnMenu19"
        Me.btnMenu19.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu19.TabIndex = 24
        Me.btnMenu19.Text = "Button282"
        Me.btnMenu19.UseVisualStyleBackColor = False
        Me.btnMenu19.Visible = False
        'btnMenu20
        Me.btnMenu20.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu20.BackgroundImage = CType(resources.GetObject("btnMenu20.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu20.FlatAppearance.BorderSize = 0
        Me.btnMenu20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu20.Location = New System.Drawing.Point(400, 225)
        Me.btnMenu20.Name = "btnMenu20"
        Me.btnMenu20.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu20.TabIndex = 23
        Me.btnMenu20.Text = "Button282"
        Me.btnMenu20.UseVisualStyleBackColor = False
        Me.btnMenu20.Visible = False
        'btnMenu18
        Me.btnMenu18.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu18.BackgroundImage = CType(resources.GetObject("btnMenu18.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu18.FlatAppearance.BorderSize = 0
        Me.btnMenu18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu18.Location = New System.Drawing.Point(200, 225)
        Me.btnMenu18.Name = "btnMenu18"
        Me.btnMenu18.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu18.TabIndex = 22
        Me.btnMenu18.Text = "Button302"
        Me.btnMenu18.UseVisualStyleBackColor = False
        Me.btnMenu18.Visible = False
        'btnMenu17
        Me.btnMenu17.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu17.BackgroundImage = CType(resources.GetObject("btnMenu17.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu17.FlatAppearance.BorderSize = 0
        Me.btnMenu17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu17.Location = New System.Drawing.Point(100, 225)
        Me.btnMenu17.Name = "btnMenu17"
        Me.btnMenu17.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu17.TabIndex = 21
        Me.btnMenu17.Text = "Button282"
        Me.btnMenu17.UseVisualStyleBackColor = False
        Me.btnMenu17.Visible = False
        'btnMenu14
        Me.btnMenu14.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu14.BackgroundImage = CType(resources.GetObject("btnMenu14.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu14.FlatAppearance.BorderSize = 0
        Me.btnMenu14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu14.Location = New System.Drawing.Point(300, 150)
        Me.btnMenu14.Name = "btnMenu14"
        Me.btnMenu14.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu14.TabIndex = 20
        Me.btnMenu14.Text = "Button282"
        Me.btnMenu14.UseVisualStyleBackColor = False
        Me.btnMenu14.Visible = False
        'btnMenu15
        Me.btnMenu15.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu15.BackgroundImage = CType(resources.GetObject("btnMenu15.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu15.FlatAppearance.BorderSize = 0
        Me.btnMenu15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu15.Location = New System.Drawing.Point(400, 150)
        Me.btnMenu15.Name = "btnMenu15"
        Me.btnMenu15.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu15.TabIndex = 19
        Me.btnMenu15.Text = "Button282"
        Me.btnMenu15.UseVisualStyleBackColor = False
        Me.btnMenu15.Visible = False
        'btnMenu13
        Me.btnMenu13.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu13.BackgroundImage = CType(resources.GetObject("btnMenu13.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu13.FlatAppearance.BorderSize = 0
        Me.btnMenu13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu13.Location = New System.Drawing.Point(200, 150)
        Me.btnMenu13.Name = "btnMenu13"
        Me.btnMenu13.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu13.TabIndex = 18
        Me.btnMenu13.Text = "Button298"
        Me.btnMenu13.UseVisualStyleBackColor = False
        Me.btnMenu13.Visible = False
        'btnMenu12
        Me.btnMenu12.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu12.BackgroundImage = CType(resources.GetObject("btnMenu12.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu12.FlatAppearance.BorderSize = 0
        Me.btnMenu12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu12.Location = New System.Drawing.Point(100, 150)
        Me.btnMenu12.Name = "btnMenu12"
        Me.btnMenu12.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu12.TabIndex = 17
        Me.btnMenu12.Text = "Button282"
        Me.btnMenu12.UseVisualStyleBackColor = False
        Me.btnMenu12.Visible = False
        'btnMenu9
        Me.btnMenu9.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu9.BackgroundImage = CType(resources.GetObject("btnMenu9.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu9.FlatAppearance.BorderSize = 0
        Me.btnMenu9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu9.Location = New System.Drawing.Point(300, 75)
        Me.btnMenu9.Name = "btnMenu9"
        Me.btnMenu9.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu9.TabIndex = 16
        Me.btnMenu9.Text = "Button282"
        Me.btnMenu9.UseVisualStyleBackColor = False
        Me.btnMenu9.Visible = False
        'btnMenu10
        Me.btnMenu10.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu10.BackgroundImage = CType(resources.GetObject("btnMenu10.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu10.FlatAppearance.BorderSize = 0
        Me.btnMenu10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu10.Location = New System.Drawing.Point(400, 75)
        Me.btnMenu10.Name = "btnMenu10"
        Me.btnMenu10.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu10.TabIndex = 15
        Me.btnMenu10.Text = "Button282"
        Me.btnMenu10.UseVisualStyleBackColor = False
        Me.btnMenu10.Visible = False
        'btnMenu8
        Me.btnMenu8.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu8.BackgroundImage = CType(resources.GetObject("btnMenu8.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu8.FlatAppearance.BorderSize = 0
        Me.btnMenu8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu8.Location = New System.Drawing.Point(200, 75)
        Me.btnMenu8.Name = "btnMenu8"
        Me.btnMenu8.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu8.TabIndex = 14
        Me.btnMenu8.Text = "Button294"
        Me.btnMenu8.UseVisualStyleBackColor = False
        Me.btnMenu8.Visible = False
        'btnMenu7
        Me.btnMenu7.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu7.BackgroundImage = CType(resources.GetObject("btnMenu7.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu7.FlatAppearance.BorderSize = 0
        Me.btnMenu7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu7.Location = New System.Drawing.Point(100, 75)
        Me.btnMenu7.Name = "btnMenu7"
        Me.btnMenu7.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu7.TabIndex = 13
        Me.btnMenu7.Text = "Button282"
        Me.btnMenu7.UseVisualStyleBackColor = False
        Me.btnMenu7.Visible = False
        'btnMenu31
        Me.btnMenu31.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu31.BackgroundImage = CType(resources.GetObject("btnMenu31.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu31.FlatAppearance.BorderSize = 0
        Me.btnMenu31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu31.Location = New System.Drawing.Point(0, 450)
        Me.btnMenu31.Name = "btnMenu31"
        Me.btnMenu31.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu31.TabIndex = 12
        Me.btnMenu31.Text = "Button282"
        Me.btnMenu31.UseVisualStyleBackColor = False
        Me.btnMenu31.Visible = False
        'btnMenu26
        Me.btnMenu26.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu26.BackgroundImage = CType(resources.GetObject("btnMenu26.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu26.FlatAppearance.BorderSize = 0
        Me.btnMenu26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu26.Location = New System.Drawing.Point(0, 375)
        Me.btnMenu26.Name = "btnMenu26"
        Me.btnMenu26.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu26.TabIndex = 11
        Me.btnMenu26.Text = "Button282"
        Me.btnMenu26.UseVisualStyleBackColor = False
        Me.btnMenu26.Visible = False
        'btnMenu21
        Me.btnMenu21.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu21.BackgroundImage = CType(resources.GetObject("btnMenu21.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu21.FlatAppearance.BorderSize = 0
        Me.btnMenu21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu21.Location = New System.Drawing.Point(0, 300)
        Me.btnMenu21.Name = "btnMenu21"
        Me.btnMenu21.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu21.TabIndex = 10
        Me.btnMenu21.Text = "Button282"
        Me.btnMenu21.UseVisualStyleBackColor = False
        Me.btnMenu21.Visible = False
        'btnMenu16
        Me.btnMenu16.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu16.BackgroundImage = CType(resources.GetObject("btnMenu16.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu16.FlatAppearance.BorderSize = 0
        Me.btnMenu16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu16.Location = New System.Drawing.Point(0, 225)
        Me.btnMenu16.Name = "btnMenu16"
        Me.btnMenu16.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu16.TabIndex = 9
        Me.btnMenu16.Text = "Button282"
        Me.btnMenu16.UseVisualStyleBackColor = False
        Me.btnMenu16.Visible = False
        'btnMenu11
        Me.btnMenu11.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu11.BackgroundImage = CType(resources.GetObject("btnMenu11.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu11.FlatAppearance.BorderSize = 0
        Me.btnMenu11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu11.Location = New System.Drawing.Point(0, 150)
        Me.btnMenu11.Name = "btnMenu11"
        Me.btnMenu11.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu11.TabIndex = 8
        Me.btnMenu11.Text = "Button282"
        Me.btnMenu11.UseVisualStyleBackColor = False
        Me.btnMenu11.Visible = False
        'btnMenu6
        Me.btnMenu6.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu6.BackgroundImage = CType(resources.GetObject("btnMenu6.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu6.FlatAppearance.BorderSize = 0
        Me.btnMenu6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu6.Location = New System.Drawing.Point(0, 75)
        Me.btnMenu6.Name = "btnMenu6"
        Me.btnMenu6.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu6.TabIndex = 7
        Me.btnMenu6.Text = "Button282"
        Me.btnMenu6.UseVisualStyleBackColor = False
        Me.btnMenu6.Visible = False
        'btnMenu4
        Me.btnMenu4.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu4.BackgroundImage = CType(resources.GetObject("btnMenu4.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu4.FlatAppearance.BorderSize = 0
        Me.btnMenu4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu4.Location = New System.Drawing.Point(300, 0)
        Me.btnMenu4.Name = "btnMenu4"
        Me.btnMenu4.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu4.TabIndex = 6
        Me.btnMenu4.Text = "Button282"
        Me.btnMenu4.UseVisualStyleBackColor = False
        Me.btnMenu4.Visible = False
        'btnMenu5
        Me.btnMenu5.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu5.BackgroundImage = CType(resources.GetObject("btnMenu5.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu5.FlatAppearance.BorderSize = 0
        Me.btnMenu5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu5.Location = New System.Drawing.Point(400, 0)
        Me.btnMenu5.Name = "btnMenu5"
        Me.btnMenu5.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu5.TabIndex = 5
        Me.btnMenu5.Text = "Button282"
        Me.btnMenu5.UseVisualStyleBackColor = False
        Me.btnMenu5.Visible = False
        'btnMenu3
        Me.btnMenu3.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu3.BackgroundImage = CType(resources.GetObject("btnMenu3.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu3.FlatAppearance.BorderSize = 0
        Me.btnMenu3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu3.Location = New System.Drawing.Point(200, 0)
        Me.btnMenu3.Name = "btnMenu3"
        Me.btnMenu3.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu3.TabIndex = 4
        Me.btnMenu3.Text = "Button282"
        Me.btnMenu3.UseVisualStyleBackColor = False
        Me.btnMenu3.Visible = False
        'btnMenu2
        Me.btnMenu2.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu2.BackgroundImage = CType(resources.GetObject("btnMenu2.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu2.FlatAppearance.BorderSize = 0
        Me.btnMenu2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu2.Location = New System.Drawing.Point(100, 0)
        Me.btnMenu2.Name = "btnMenu2"
        Me.btnMenu2.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu2.TabIndex = 3
        Me.btnMenu2.Text = "Button282"
        Me.btnMenu2.UseVisualStyleBackColor = False
        Me.btnMenu2.Visible = False
        'btnMenu1
        Me.btnMenu1.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu1.BackgroundImage = CType(resources.GetObject("btnMenu1.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu1.FlatAppearance.BorderSize = 0
        Me.btnMenu1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu1.Location = New System.Drawing.Point(0, 0)
        Me.btnMenu1.Name = "btnMenu1"
        Me.btnMenu1.Size = New System.Drawing.Size(100, 75)
        Me.btnMenu1.TabIndex = 2
        Me.btnMenu1.Text = "Button282"
        Me.btnMenu1.UseVisualStyleBackColor = False
        Me.btnMenu1.Visible = False
        'pnlOptions
        Me.pnlOptions.Controls.Add(Me.btnSizeType10)
        Me.pnlOptions.Controls.Add(Me.btnSizeType9)
        Me.pnlOptions.Controls.Add(Me.btnSizeType8)
        Me.pnlOptions.Controls.Add(Me.btnSizeType7)
        Me.pnlOptions.Controls.Add(Me.btnSizeType6)
        Me.pnlOptions.Controls.Add(Me.btnSizeType5)
        Me.pnlOptions.Controls.Add(Me.btnOption3)
        Me.pnlOptions.Controls.Add(Me.btnSizeType4)
        Me.pnlOptions.Controls.Add(Me.btnSizeType3)
        Me.pnlOptions.Controls.Add(Me.btnSizeType2)
        Me.pnlOptions.Controls.Add(Me.btnSizeType1)
        Me.pnlOptions.Controls.Add(Me.btnOptions36)
        Me.pnlOptions.Controls.Add(Me.btnOptions30)
        Me.pnlOptions.Controls.Add(Me.btnOptions24)
        Me.pnlOptions.Controls.Add(Me.btnOptions18)
        Me.pnlOptions.Controls.Add(Me.btnOptions12)
        Me.pnlOptions.Controls.Add(Me.btnOptions6)
        Me.pnlOptions.Controls.Add(Me.btnOptions35)
        Me.pnlOptions.Controls.Add(Me.btnOptions29)
        Me.pnlOptions.Controls.Add(Me.btnOptions23)
        Me.pnlOptions.Controls.Add(Me.btnOptions17)
        Me.pnlOptions.Controls.Add(Me.btnOptions11)
        Me.pnlOptions.Controls.Add(Me.btnOptions5)
        Me.pnlOptions.Controls.Add(Me.btnOptions34)
        Me.pnlOptions.Controls.Add(Me.btnOptions28)
        Me.pnlOptions.Controls.Add(Me.btnOptions22)
        Me.pnlOptions.Controls.Add(Me.btnOptions16)
        Me.pnlOptions.Controls.Add(Me.btnOptions10)
        Me.pnlOptions.Controls.Add(Me.btnOptions4)
        Me.pnlOptions.Controls.Add(Me.btnOptions33)
        Me.pnlOptions.Controls.Add(Me.btnOptions27)
        Me.pnlOptions.Controls.Add(Me.btnOptions21)
        Me.pnlOptions.Controls.Add(Me.btnOptions15)
        Me.pnlOptions.Controls.Add(Me.btnOptions9)
        Me.pnlOptions.Controls.Add(Me.btnOptions3)
        Me.pnlOptions.Controls.Add(Me.btnOptions32)
        Me.pnlOptions.Controls.Add(Me.btnOptions26)
        Me.pnlOptions.Controls.Add(Me.btnOptions20)
        Me.pnlOptions.Controls.Add(Me.btnOptions14)
        Me.pnlOptions.Controls.Add(Me.btnOptions8)
        Me.pnlOptions.Controls.Add(Me.btnOptions2)
        Me.pnlOptions.Controls.Add(Me.btnOptions31)
        Me.pnlOptions.Controls.Add(Me.btnOptions25)
        Me.pnlOptions.Controls.Add(Me.btnOptions19)
        Me.pnlOptions.Controls.Add(Me.btnOptions13)
        Me.pnlOptions.Controls.Add(Me.btnOptions7)
        Me.pnlOptions.Controls.Add(Me.btnOptions1)
        Me.pnlOptions.Location = New System.Drawing.Point(16, 96)
        Me.pnlOptions.Name = "pnlOptions"
        Me.pnlOptions.Size = New System.Drawing.Size(660, 525)
        Me.pnlOptions.TabIndex = 43
        Me.pnlOptions.Visible = False
        'btnSizeType10
        Me.btnSizeType10.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType10.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_green
        Me.btnSizeType10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType10.FlatAppearance.BorderSize = 0
        Me.btnSizeType10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType10.Location = New System.Drawing.Point(400, 38)
        Me.btnSizeType10.Name = "btnSizeType10"
        Me.btnSizeType10.Size = New System.Drawing.Size(100, 38)
        Me.btnSizeType10.TabIndex = 78
        Me.btnSizeType10.Text = "Button282"
        Me.btnSizeType10.UseVisualStyleBackColor = False
        Me.btnSizeType10.Visible = False
        'btnSizeType9
        Me.btnSizeType9.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType9.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_green
        Me.btnSizeType9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType9.FlatAppearance.BorderSize = 0
        Me.btnSizeType9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType9.Location = New System.Drawing.Point(300, 38)
        Me.btnSizeType9.Name = "btnSizeType9"
        Me.btnSizeType9.Size = New System.Drawing.Size(100, 38)
        Me.btnSizeType9.TabIndex = 77
        Me.btnSizeType9.Text = "Button282"
        Me.btnSizeType9.UseVisualStyleBackColor = False
        Me.btnSizeType9.Visible = False
        'btnSizeType8
        Me.btnSizeType8.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType8.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_green
        Me.btnSizeType8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType8.FlatAppearance.BorderSize = 0
        Me.btnSizeType8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType8.Location = New System.Drawing.Point(200, 38)
        Me.btnSizeType8.Name = "btnSizeType8"
        Me.btnSizeType8.Size = New System.Drawing.Size(100, 38)
        Me.btnSizeType8.TabIndex = 76
        Me.btnSizeType8.Text = "Button282"
        Me.btnSizeType8.UseVisualStyleBackColor = False
        Me.btnSizeType8.Visible = False
        'btnSizeType7
        Me.btnSizeType7.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType7.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_green
        Me.btnSizeType7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType7.FlatAppearance.BorderSize = 0
        Me.btnSizeType7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType7.Location = New System.Drawing.Point(100, 38)
        Me.btnSizeType7.Name = "btnSizeType7"
        Me.btnSizeType7.Size = New System.Drawing.Size(100, 38)
        Me.btnSizeType7.TabIndex = 75
        Me.btnSizeType7.Text = "Button282"
        Me.btnSizeType7.UseVisualStyleBackColor = False
        Me.btnSizeType7.Visible = False
        'btnSizeType6
        Me.btnSizeType6.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType6.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_green
        Me.btnSizeType6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType6.FlatAppearance.BorderSize = 0
        Me.btnSizeType6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType6.Location = New System.Drawing.Point(0, 38)
        Me.btnSizeType6.Name = "btnSizeType6"
        Me.btnSizeType6.Size = New System.Drawing.Size(100, 38)
        Me.btnSizeType6.TabIndex = 74
        Me.btnSizeType6.Text = "Button282"
        Me.btnSizeType6.UseVisualStyleBackColor = False
        Me.btnSizeType6.Visible = False
        'btnSizeType5
        Me.btnSizeType5.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType5.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_green
        Me.btnSizeType5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType5.FlatAppearance.BorderSize = 0
        Me.btnSizeType5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType5.Location = New System.Drawing.Point(400, 0)
        Me.btnSizeType5.Name = "btnSizeType5"
        Me.btnSizeType5.Size = New System.Drawing.Size(100, 38)
        Me.btnSizeType5.TabIndex = 73
        Me.btnSizeType5.Text = "Button282"
        Me.btnSizeType5.UseVisualStyleBackColor = False
        Me.btnSizeType5.Visible = False
        'btnOption3
        Me.btnOption3.BackColor = System.Drawing.Color.Transparent
        Me.btnOption3.BackgroundImage = Global.MiraZo.My.Resources.Resources.options_blue_03
        Me.btnOption3.FlatAppearance.BorderSize = 0
        Me.btnOption3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOption3.Location = New System.Drawing.Point(499, 0)
        Me.btnOption3.Name = "btnOption3"
        Me.btnOption3.Size = New System.Drawing.Size(91, 75)
        Me.btnOption3.TabIndex = 72
        Me.btnOption3.UseVisualStyleBackColor = False
        'btnSizeType4
        Me.btnSizeType4.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType4.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_green
        Me.btnSizeType4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType4.FlatAppearance.BorderSize = 0
        Me.btnSizeType4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType4.Location = New System.Drawing.Point(300, 0)
        Me.btnSizeType4.Name = "btnSizeType4"
        Me.btnSizeType4.Size = New System.Drawing.Size(100, 38)
        Me.btnSizeType4.TabIndex = 70
        Me.btnSizeType4.Text = "Button282"
        Me.btnSizeType4.UseVisualStyleBackColor = False
        Me.btnSizeType4.Visible = False
        'btnSizeType3
        Me.btnSizeType3.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType3.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_green
        Me.btnSizeType3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType3.FlatAppearance.BorderSize = 0
        Me.btnSizeType3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType3.Location = New System.Drawing.Point(200, 0)
        Me.btnSizeType3.Name = "btnSizeType3"
        Me.btnSizeType3.Size = New System.Drawing.Size(100, 38)
        Me.btnSizeType3.TabIndex = 69
        Me.btnSizeType3.Text = "Button282"
        Me.btnSizeType3.UseVisualStyleBackColor = False
        Me.btnSizeType3.Visible = False
        'btnSizeType2
        Me.btnSizeType2.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType2.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_green
        Me.btnSizeType2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType2.FlatAppearance.BorderSize = 0
        Me.btnSizeType2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType2.Location = New System.Drawing.Point(100, 0)
        Me.btnSizeType2.Name = "btnSizeType2"
        Me.btnSizeType2.Size = New System.Drawing.Size(100, 38)
        Me.btnSizeType2.TabIndex = 68
        Me.btnSizeType2.Text = "Button282"
        Me.btnSizeType2.UseVisualStyleBackColor = False
        Me.btnSizeType2.Visible = False
        'btnSizeType1
        Me.btnSizeType1.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType1.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_green
        Me.btnSizeType1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType1.FlatAppearance.BorderSize = 0
        Me.btnSizeType1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType1.Location = New System.Drawing.Point(0, 0)
        Me.btnSizeType1.Name = "btnSizeType1"
        Me.btnSizeType1.Size = New System.Drawing.Size(100, 38)
        Me.btnSizeType1.TabIndex = 67
        Me.btnSizeType1.Text = "Button282"
        Me.btnSizeType1.UseVisualStyleBackColor = False
        Me.btnSizeType1.Visible = False
        'btnOptions36
        Me.btnOptions36.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions36.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions36.FlatAppearance.BorderSize = 0
        Me.btnOptions36.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions36.ForeColor = System.Drawing.Color.White
        Me.btnOptions36.Location = New System.Drawing.Point(500, 450)
        Me.btnOptions36.Name = "btnOptions36"
        Me.btnOptions36.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions36.TabIndex = 60
        Me.btnOptions36.UseVisualStyleBackColor = False
        Me.btnOptions36.Visible = False
        'btnOptions30
        Me.btnOptions30.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions30.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions30.FlatAppearance.BorderSize = 0
        Me.btnOptions30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions30.ForeColor = System.Drawing.Color.White
        Me.btnOptions30.Location = New System.Drawing.Point(400, 450)
        Me.btnOptions30.Name = "btnOptions30"
        Me.btnOptions30.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions30.TabIndex = 59
        Me.btnOptions30.UseVisualStyleBackColor = False
        Me.btnOptions30.Visible = False
        'btnOptions24
        Me.btnOptions24.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions24.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions24.FlatAppearance.BorderSize = 0
        Me.btnOptions24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions24.ForeColor = System.Drawing.Color.White
        Me.btnOptions24.Location = New System.Drawing.Point(300, 450)
        Me.btnOptions24.Name = "btnOptions24"
        Me.btnOptions24.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions24.TabIndex = 58
        Me.btnOptions24.UseVisualStyleBackColor = False
        Me.btnOptions24.Visible = False
        'btnOptions18
        Me.btnOptions18.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions18.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions18.FlatAppearance.BorderSize = 0
        Me.btnOptions18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions18.ForeColor = System.Drawing.Color.White
        Me.btnOptions18.Location = New System.Drawing.Point(200, 450)
        Me.btnOptions18.Name = "btnOptions18"
        Me.btnOptions18.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions18.TabIndex = 57
        Me.btnOptions18.UseVisualStyleBackColor = False
        Me.btnOptions18.Visible = False
        'btnOptions12
        Me.btnOptions12.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions12.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions12.FlatAppearance.BorderSize = 0
        Me.btnOptions12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions12.ForeColor = System.Drawing.Color.White
        Me.btnOptions12.Location = New System.Drawing.Point(100, 450)
        Me.btnOptions12.Name = "btnOptions12"
        Me.btnOptions12.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions12.TabIndex = 56
        Me.btnOptions12.UseVisualStyleBackColor = False
        Me.btnOptions12.Visible = False
        'btnOptions6
        Me.btnOptions6.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions6.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions6.FlatAppearance.BorderSize = 0
        Me.btnOptions6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions6.ForeColor = System.Drawing.Color.White
        Me.btnOptions6.Location = New System.Drawing.Point(0, 450)
        Me.btnOptions6.Name = "btnOptions6"
        Me.btnOptions6.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions6.TabIndex = 55
        Me.btnOptions6.UseVisualStyleBackColor = False
        Me.btnOptions6.Visible = False
        'btnOptions35
        Me.btnOptions35.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions35.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions35.FlatAppearance.BorderSize = 0
        Me.btnOptions35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions35.ForeColor = System.Drawing.Color.White
        Me.btnOptions35.Location = New System.Drawing.Point(500, 375)
        Me.btnOptions35.Name = "btnOptions35"
        Me.btnOptions35.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions35.TabIndex = 54
        Me.btnOptions35.UseVisualStyleBackColor = False
        Me.btnOptions35.Visible = False
        'btnOptions29
        Me.btnOptions29.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions29.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions29.FlatAppearance.BorderSize = 0
        Me.btnOptions29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions29.ForeColor = System.Drawing.Color.White
        Me.btnOptions29.Location = New System.Drawing.Point(400, 375)
        Me.btnOptions29.Name = "btnOptions29"
        Me.btnOptions29.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions29.TabIndex = 53
        Me.btnOptions29.UseVisualStyleBackColor = False
        Me.btnOptions29.Visible = False
        'btnOptions23
        Me.btnOptions23.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions23.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions23.FlatAppearance.BorderSize = 0
        Me.btnOptions23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions23.ForeColor = System.Drawing.Color.White
        Me.btnOptions23.Location = New System.Drawing.Point(300, 375)
        Me.btnOptions23.Name = "btnOptions23"
        Me.btnOptions23.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions23.TabIndex = 52
        Me.btnOptions23.UseVisualStyleBackColor = False
        Me.btnOptions23.Visible = False
        'btnOptions17
        Me.btnOptions17.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions17.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions17.FlatAppearance.BorderSize = 0
        Me.btnOptions17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions17.ForeColor = System.Drawing.Color.White
        Me.btnOptions17.Location = New System.Drawing.Point(200, 375)
        Me.btnOptions17.Name = "btnOptions17"
        Me.btnOptions17.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions17.TabIndex = 51
        Me.btnOptions17.UseVisualStyleBackColor = False
        Me.btnOptions17.Visible = False
        'btnOptions11
        Me.btnOptions11.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions11.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions11.FlatAppearance.BorderSize = 0
        Me.btnOptions11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions11.ForeColor = System.Drawing.Color.White
        Me.btnOptions11.Location = New System.Drawing.Point(100, 375)
        Me.btnOptions11.Name = "btnOptions11"
        Me.btnOptions11.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions11.TabIndex = 50
        Me.btnOptions11.UseVisualStyleBackColor = False
        Me.btnOptions11.Visible = False
        'btnOptions5
        Me.btnOptions5.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions5.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions5.FlatAppearance.BorderSize = 0
        Me.btnOptions5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions5.ForeColor = System.Drawing.Color.White
        Me.btnOptions5.Location = New System.Drawing.Point(0, 375)
        Me.btnOptions5.Name = "btnOptions5"
        Me.btnOptions5.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions5.TabIndex = 49
        Me.btnOptions5.UseVisualStyleBackColor = False
        Me.btnOptions5.Visible = False
        'btnOptions34
        Me.btnOptions34.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions34.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions34.FlatAppearance.BorderSize = 0
        Me.btnOptions34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions34.ForeColor = System.Drawing.Color.White
        Me.btnOptions34.Location = New System.Drawing.Point(500, 300)
        Me.btnOptions34.Name = "btnOptions34"
        Me.btnOptions34.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions34.TabIndex = 48
        Me.btnOptions34.UseVisualStyleBackColor = False
        Me.btnOptions34.Visible = False
        'btnOptions28
        Me.btnOptions28.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions28.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions28.FlatAppearance.BorderSize = 0
        Me.btnOptions28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions28.ForeColor = System.Drawing.Color.White
        Me.btnOptions28.Location = New System.Drawing.Point(400, 300)
        Me.btnOptions28.Name = "btnOptions28"
        Me.btnOptions28.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions28.TabIndex = 47
        Me.btnOptions28.UseVisualStyleBackColor = False
        Me.btnOptions28.Visible = False
        'btnOptions22
        Me.btnOptions22.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions22.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions22.FlatAppearance.BorderSize = 0
        Me.btnOptions22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions22.ForeColor = System.Drawing.Color.White
        Me.btnOptions22.Location = New System.Drawing.Point(300, 300)
        Me.btnOptions22.Name = "btnOptions22"
        Me.btnOptions22.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions22.TabIndex = 46
        Me.btnOptions22.UseVisualStyleBackColor = False
        Me.btnOptions22.Visible = False
        'btnOptions16
        Me.btnOptions16.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions16.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions16.FlatAppearance.BorderSize = 0
        Me.btnOptions16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions16.ForeColor = System.Drawing.Color.White
        Me.btnOptions16.Location = New System.Drawing.Point(200, 300)
        Me.btnOptions16.Name = "btnOptions16"
        Me.btnOptions16.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions16.TabIndex = 45
        Me.btnOptions16.UseVisualStyleBackColor = False
        Me.btnOptions16.Visible = False
        'btnOptions10
        Me.btnOptions10.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions10.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions10.FlatAppearance.BorderSize = 0
        Me.btnOptions10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions10.ForeColor = System.Drawing.Color.White
        Me.btnOptions10.Location = New System.Drawing.Point(100, 300)
        Me.btnOptions10.Name = "btnOptions10"
        Me.btnOptions10.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions10.TabIndex = 44
        Me.btnOptions10.UseVisualStyleBackColor = False
        Me.btnOptions10.Visible = False
        'btnOptions4
        Me.btnOptions4.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions4.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions4.FlatAppearance.BorderSize = 0
        Me.btnOptions4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions4.ForeColor = System.Drawing.Color.White
        Me.btnOptions4.Location = New System.Drawing.Point(0, 300)
        Me.btnOptions4.Name = "btnOptions4"
        Me.btnOptions4.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions4.TabIndex = 43
        Me.btnOptions4.UseVisualStyleBackColor = False
        Me.btnOptions4.Visible = False
        'btnOptions33
        Me.btnOptions33.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions33.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions33.FlatAppearance.BorderSize = 0
        Me.btnOptions33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions33.ForeColor = System.Drawing.Color.White
        Me.btnOptions33.Location = New System.Drawing.Point(500, 225)
        Me.btnOptions33.Name = "btnOptions33"
        Me.btnOptions33.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions33.TabIndex = 42
        Me.btnOptions33.UseVisualStyleBackColor = False
        Me.btnOptions33.Visible = False
        'btnOptions27
        Me.btnOptions27.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions27.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions27.FlatAppearance.BorderSize = 0
        Me.btnOptions27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions27.ForeColor = System.Drawing.Color.White
        Me.btnOptions27.Location = New System.Drawing.Point(400, 225)
        Me.btnOptions27.Name = "btnOptions27"
        Me.btnOptions27.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions27.TabIndex = 41
        Me.btnOptions27.UseVisualStyleBackColor = False
        Me.btnOptions27.Visible = False
        'btnOptions21
        Me.btnOptions21.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions21.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions21.FlatAppearance.BorderSize = 0
        Me.btnOptions21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions21.ForeColor = System.Drawing.Color.White
        Me.btnOptions21.Location = New System.Drawing.Point(300, 225)
        Me.btnOptions21.Name = "btnOptions21"
        Me.btnOptions21.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions21.TabIndex = 40
        Me.btnOptions21.UseVisualStyleBackColor = False
        Me.btnOptions21.Visible = False
        'btnOptions15
        Me.btnOptions15.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions15.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions15.FlatAppearance.BorderSize = 0
        Me.btnOptions15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions15.ForeColor = System.Drawing.Color.White
        Me.btnOptions15.Location = New System.Drawing.Point(200, 225)
        Me.btnOptions15.Name = "btnOptions15"
        Me.btnOptions15.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions15.TabIndex = 39
        Me.btnOptions15.UseVisualStyleBackColor = False
        Me.btnOptions15.Visible = False
        'btnOptions9
        Me.btnOptions9.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions9.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions9.FlatAppearance.BorderSize = 0
        Me.btnOptions9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions9.ForeColor = System.Drawing.Color.White
        Me.btnOptions9.Location = New System.Drawing.Point(100, 225)
        Me.btnOptions9.Name = "btnOptions9"
        Me.btnOptions9.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions9.TabIndex = 38
        Me.btnOptions9.UseVisualStyleBackColor = False
        Me.btnOptions9.Visible = False
        'btnOptions3
        Me.btnOptions3.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions3.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions3.FlatAppearance.BorderSize = 0
        Me.btnOptions3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions3.ForeColor = System.Drawing.Color.White
        Me.btnOptions3.Location = New System.Drawing.Point(0, 225)
        Me.btnOptions3.Name = "btnOptions3"
        Me.btnOptions3.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions3.TabIndex = 37
        Me.btnOptions3.UseVisualStyleBackColor = False
        Me.btnOptions3.Visible = False
        'btnOptions32
        Me.btnOptions32.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions32.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions32.FlatAppearance.BorderSize = 0
        Me.btnOptions32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions32.ForeColor = System.Drawing.Color.White
        Me.btnOptions32.Location = New System.Drawing.Point(500, 150)
        Me.btnOptions32.Name = "btnOptions32"
        Me.btnOptions32.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions32.TabIndex = 36
        Me.btnOptions32.UseVisualStyleBackColor = False
        Me.btnOptions32.Visible = False
        'btnOptions26
        Me.btnOptions26.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions26.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions26.FlatAppearance.BorderSize = 0
        Me.btnOptions26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions26.ForeColor = System.Drawing.Color.White
        Me.btnOptions26.Location = New System.Drawing.Point(400, 150)
        Me.btnOptions26.Name = "btnOptions26"
        Me.btnOptions26.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions26.TabIndex = 35
        Me.btnOptions26.UseVisualStyleBackColor = False
        Me.btnOptions26.Visible = False
        'btnOptions20
        Me.btnOptions20.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions20.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions20.FlatAppearance.BorderSize = 0
        Me.btnOptions20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions20.ForeColor = System.Drawing.Color.White
        Me.btnOptions20.Location = New System.Drawing.Point(300, 150)
        Me.btnOptions20.Name = "btnOptions20"
        Me.btnOptions20.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions20.TabIndex = 34
        Me.btnOptions20.UseVisualStyleBackColor = False
        Me.btnOptions20.Visible = False
        'btnOptions14
        Me.btnOptions14.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions14.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions14.FlatAppearance.BorderSize = 0
        Me.btnOptions14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions14.ForeColor = System.Drawing.Color.White
        Me.btnOptions14.Location = New System.Drawing.Point(200, 150)
        Me.btnOptions14.Name = "btnOptions14"
        Me.btnOptions14.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions14.TabIndex = 33
        Me.btnOptions14.UseVisualStyleBackColor = False
        Me.btnOptions14.Visible = False
        'btnOptions8
        Me.btnOptions8.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions8.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions8.FlatAppearance.BorderSize = 0
        Me.btnOptions8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions8.ForeColor = System.Drawing.Color.White
        Me.btnOptions8.Location = New System.Drawing.Point(100, 150)
        Me.btnOptions8.Name = "btnOptions8"
        Me.btnOptions8.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions8.TabIndex = 32
        Me.btnOptions8.UseVisualStyleBackColor = False
        Me.btnOptions8.Visible = False
        'btnOptions2
        Me.btnOptions2.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions2.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions2.FlatAppearance.BorderSize = 0
        Me.btnOptions2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions2.ForeColor = System.Drawing.Color.White
        Me.btnOptions2.Location = New System.Drawing.Point(0, 150)
        Me.btnOptions2.Name = "btnOptions2"
        Me.btnOptions2.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions2.TabIndex = 31
        Me.btnOptions2.UseVisualStyleBackColor = False
        Me.btnOptions2.Visible = False
        'btnOptions31
        Me.btnOptions31.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions31.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions31.FlatAppearance.BorderSize = 0
        Me.btnOptions31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions31.ForeColor = System.Drawing.Color.White
        Me.btnOptions31.Location = New System.Drawing.Point(500, 75)
        Me.btnOptions31.Name = "btnOptions31"
        Me.btnOptions31.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions31.TabIndex = 30
        Me.btnOptions31.UseVisualStyleBackColor = False
        Me.btnOptions31.Visible = False
        'btnOptions25
        Me.btnOptions25.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions25.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions25.FlatAppearance.BorderSize = 0
        Me.btnOptions25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions25.ForeColor = System.Drawing.Color.White
        Me.btnOptions25.Location = New System.Drawing.Point(400, 75)
        Me.btnOptions25.Name = "btnOptions25"
        Me.btnOptions25.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions25.TabIndex = 29
        Me.btnOptions25.UseVisualStyleBackColor = False
        Me.btnOptions25.Visible = False
        'btnOptions19
        Me.btnOptions19.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions19.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions19.FlatAppearance.BorderSize = 0
        Me.btnOptions19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions19.ForeColor = System.Drawing.Color.White
        Me.btnOptions19.Location = New System.Drawing.Point(300, 75)
        Me.btnOptions19.Name = "btnOptions19"
        Me.btnOptions19.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions19.TabIndex = 28
        Me.btnOptions19.UseVisualStyleBackColor = False
        Me.btnOptions19.Visible = False
        'btnOptions13
        Me.btnOptions13.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions13.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions13.FlatAppearance.BorderSize = 0
        Me.btnOptions13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions13.ForeColor = System.Drawing.Color.White
        Me.btnOptions13.Location = New System.Drawing.Point(200, 75)
        Me.btnOptions13.Name = "btnOptions13"
        Me.btnOptions13.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions13.TabIndex = 27
        Me.btnOptions13.UseVisualStyleBackColor = False
        Me.btnOptions13.Visible = False
        'btnOptions7
        Me.btnOptions7.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions7.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions7.FlatAppearance.BorderSize = 0
        Me.btnOptions7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions7.ForeColor = System.Drawing.Color.White
        Me.btnOptions7.Location = New System.Drawing.Point(100, 75)
        Me.btnOptions7.Name = "btnOptions7"
        Me.btnOptions7.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions7.TabIndex = 26
        Me.btnOptions7.UseVisualStyleBackColor = False
        Me.btnOptions7.Visible = False
        'btnOptions1
        Me.btnOptions1.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions1.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_dblue
        Me.btnOptions1.FlatAppearance.BorderSize = 0
        Me.btnOptions1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions1.ForeColor = System.Drawing.Color.White
        Me.btnOptions1.Location = New System.Drawing.Point(0, 75)
        Me.btnOptions1.Name = "btnOptions1"
        Me.btnOptions1.Size = New System.Drawing.Size(100, 75)
        Me.btnOptions1.TabIndex = 25
        Me.btnOptions1.UseVisualStyleBackColor = False
        Me.btnOptions1.Visible = False
        'btnGroup6
        Me.btnGroup6.BackColor = System.Drawing.Color.Transparent
        Me.btnGroup6.BackgroundImage = CType(resources.GetObject("btnGroup6.BackgroundImage"), System.Drawing.Image)
        Me.btnGroup6.FlatAppearance.BorderSize = 0
        Me.btnGroup6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGroup6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGroup6.Location = New System.Drawing.Point(516, 49)
        Me.btnGroup6.Name = "btnGroup6"
        Me.btnGroup6.Size = New System.Drawing.Size(100, 45)
        Me.btnGroup6.TabIndex = 30
        Me.btnGroup6.UseVisualStyleBackColor = False
        Me.btnGroup6.Visible = False
        'btnGroup5
        Me.btnGroup5.BackColor = System.Drawing.Color.Transparent
        Me.btnGroup5.BackgroundImage = CType(resources.GetObject("btnGroup5.BackgroundImage"), System.Drawing.Image)
        Me.btnGroup5.FlatAppearance.BorderSize = 0
        Me.btnGroup5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGroup5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGroup5.Location = New System.Drawing.Point(416, 49)
        Me.btnGroup5.Name = "btnGroup5"
        Me.btnGroup5.Size = New System.Drawing.Size(100, 45)
        Me.btnGroup5.TabIndex = 29
        Me.btnGroup5.UseVisualStyleBackColor = False
        Me.btnGroup5.Visible = False
        'btnGroup4
        Me.btnGroup4.BackColor = System.Drawing.Color.Transparent
        Me.btnGroup4.BackgroundImage = CType(resources.GetObject("btnGroup4.BackgroundImage"), System.Drawing.Image)
        Me.btnGroup4.FlatAppearance.BorderSize = 0
        Me.btnGroup4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGroup4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGroup4.Location = New System.Drawing.Point(316, 49)
        Me.btnGroup4.Name = "btnGroup4"
        Me.btnGroup4.Size = New System.Drawing.Size(100, 45)
        Me.btnGroup4.TabIndex = 28
        Me.btnGroup4.UseVisualStyleBackColor = False
        Me.btnGroup4.Visible = False
        'btnGroup3
        Me.btnGroup3.BackColor = System.Drawing.Color.Transparent
        Me.btnGroup3.BackgroundImage = CType(resources.GetObject("btnGroup3.BackgroundImage"), System.Drawing.Image)
        Me.btnGroup3.FlatAppearance.BorderSize = 0
        Me.btnGroup3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGroup3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGroup3.Location = New System.Drawing.Point(216, 49)
        Me.btnGroup3.Name = "btnGroup3"
        Me.btnGroup3.Size = New System.Drawing.Size(100, 45)
        Me.btnGroup3.TabIndex = 27
        Me.btnGroup3.UseVisualStyleBackColor = False
        Me.btnGroup3.Visible = False
        'btnGroup2
        Me.btnGroup2.BackColor = System.Drawing.Color.Transparent
        Me.btnGroup2.BackgroundImage = CType(resources.GetObject("btnGroup2.BackgroundImage"), System.Drawing.Image)
        Me.btnGroup2.FlatAppearance.BorderSize = 0
        Me.btnGroup2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGroup2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGroup2.Location = New System.Drawing.Point(116, 49)
        Me.btnGroup2.Name = "btnGroup2"
        Me.btnGroup2.Size = New System.Drawing.Size(100, 45)
        Me.btnGroup2.TabIndex = 26
        Me.btnGroup2.UseVisualStyleBackColor = False
        Me.btnGroup2.Visible = False
        'btnGroup1
        Me.btnGroup1.BackColor = System.Drawing.Color.Transparent
        Me.btnGroup1.BackgroundImage = CType(resources.GetObject("btnGroup1.BackgroundImage"), System.Drawing.Image)
        Me.btnGroup1.FlatAppearance.BorderSize = 0
        Me.btnGroup1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGroup1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGroup1.Location = New System.Drawing.Point(16, 49)
        Me.btnGroup1.Name = "btnGroup1"
        Me.btnGroup1.Size = New System.Drawing.Size(100, 45)
        Me.btnGroup1.TabIndex = 25
        Me.btnGroup1.UseVisualStyleBackColor = False
        Me.btnGroup1.Visible = False
        'frmSpecial
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = Global.MiraZo.My.Resources.Resources.specials_bg1
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.btnGroup6)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btnGroup5)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.btnGroup4)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.btnGroup3)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.btnGroup2)
        Me.Controls.Add(Me.dgvCart)
        Me.Controls.Add(Me.btnGroup1)
        Me.Controls.Add(Me.lblSpecial)
        Me.Controls.Add(Me.pnlOptions)
        Me.Controls.Add(Me.Panel8)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSpecial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmSpecial"
        Me.TransparencyKey = System.Drawing.Color.Yellow
        CType(Me.dgvCart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.pnlOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
