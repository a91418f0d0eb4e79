Partial Class frmMenu_Items
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAbb = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCat = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtColor = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkSubItems = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtReport = New System.Windows.Forms.ComboBox()
        Me.pnlNoSub = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtPrinter3 = New System.Windows.Forms.ComboBox()
        Me.chkInventory = New System.Windows.Forms.CheckBox()
        Me.txtCounter = New System.Windows.Forms.TextBox()
        Me.chkCounter = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtKDS2 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtKDS1 = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbItemRef = New System.Windows.Forms.ComboBox()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPrinter2 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPrinter1 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPrice = New System.Windows.Forms.TextBox()
        Me.txtTax = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlSub = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkSpecial = New System.Windows.Forms.CheckBox()
        Me.pnlSpecial = New System.Windows.Forms.Panel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.txtTotalOptions = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.lbxSpeialItems = New System.Windows.Forms.ListBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtFreeOptions = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkToGo = New System.Windows.Forms.CheckBox()
        Me.chkDriveThru = New System.Windows.Forms.CheckBox()
        Me.chkForHere = New System.Windows.Forms.CheckBox()
        Me.chkUnavailable = New System.Windows.Forms.CheckBox()
        Me.chkBar = New System.Windows.Forms.CheckBox()
        Me.chkTable = New System.Windows.Forms.CheckBox()
        Me.chkDineIn = New System.Windows.Forms.CheckBox()
        Me.chkDelivery = New System.Windows.Forms.CheckBox()
        Me.chkTakeout = New System.Windows.Forms.CheckBox()
        Me.chkOnline = New System.Windows.Forms.CheckBox()
        Me.cmbTimeset = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkOpenOption = New System.Windows.Forms.CheckBox()
        Me.chkOpenItem = New System.Windows.Forms.CheckBox()
        Me.chkOptions = New System.Windows.Forms.CheckBox()
        Me.chkDiscount = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.chkDrink = New System.Windows.Forms.CheckBox()
        Me.chkApp = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtPos = New System.Windows.Forms.TextBox()
        Me.ImgDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cmbUnit = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.chkQty = New System.Windows.Forms.CheckBox()
        Me.pnlPriceLevels = New System.Windows.Forms.GroupBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.txtPrice10 = New System.Windows.Forms.TextBox()
        Me.lblPrice10 = New System.Windows.Forms.Label()
        Me.txtPrice9 = New System.Windows.Forms.TextBox()
        Me.lblPrice9 = New System.Windows.Forms.Label()
        Me.txtPrice8 = New System.Windows.Forms.TextBox()
        Me.lblPrice8 = New System.Windows.Forms.Label()
        Me.txtPrice7 = New System.Windows.Forms.TextBox()
        Me.lblPrice7 = New System.Windows.Forms.Label()
        Me.txtPrice6 = New System.Windows.Forms.TextBox()
        Me.lblPrice6 = New System.Windows.Forms.Label()
        Me.txtPrice5 = New System.Windows.Forms.TextBox()
        Me.lblPrice5 = New System.Windows.Forms.Label()
        Me.txtPrice4 = New System.Windows.Forms.TextBox()
        Me.lblPrice4 = New System.Windows.Forms.Label()
        Me.txtPrice3 = New System.Windows.Forms.TextBox()
        Me.lblPrice3 = New System.Windows.Forms.Label()
        Me.txtPrice2 = New System.Windows.Forms.TextBox()
        Me.lblPrice2 = New System.Windows.Forms.Label()
        Me.txtPrice1 = New System.Windows.Forms.TextBox()
        Me.lblPrice1 = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.grpInventory = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbInvType = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmbInvDept = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cmbInvUnit = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmbInvUnitType = New System.Windows.Forms.ComboBox()
        Me.txtInvCost = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtInvStock = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtInvName = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnImage = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.pnlNoSub.SuspendLayout()
        Me.pnlSub.SuspendLayout()
        Me.pnlSpecial.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.pnlPriceLevels.SuspendLayout()
        Me.grpInventory.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtName
        '
        Me.txtName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(251, 36)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(277, 22)
        Me.txtName.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(63, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(182, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Item Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAbb
        '
        Me.txtAbb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAbb.Location = New System.Drawing.Point(251, 64)
        Me.txtAbb.Name = "txtAbb"
        Me.txtAbb.Size = New System.Drawing.Size(277, 22)
        Me.txtAbb.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(63, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(182, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Alternate Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCat
        '
        Me.txtCat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCat.Location = New System.Drawing.Point(251, 8)
        Me.txtCat.Name = "txtCat"
        Me.txtCat.ReadOnly = True
        Me.txtCat.Size = New System.Drawing.Size(277, 22)
        Me.txtCat.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(63, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(182, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Item Category:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtColor
        '
        Me.txtColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColor.FormattingEnabled = True
        Me.txtColor.ItemHeight = 16
        Me.txtColor.Items.AddRange(New Object() {"Blue", "Brown", "Green", "Orange", "Pink", "Red"})
        Me.txtColor.Location = New System.Drawing.Point(251, 267)
        Me.txtColor.Name = "txtColor"
        Me.txtColor.Size = New System.Drawing.Size(150, 24)
        Me.txtColor.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(63, 270)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(182, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Button Color:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkSubItems
        '
        Me.chkSubItems.AutoSize = True
        Me.chkSubItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSubItems.Location = New System.Drawing.Point(251, 357)
        Me.chkSubItems.Name = "chkSubItems"
        Me.chkSubItems.Size = New System.Drawing.Size(160, 20)
        Me.chkSubItems.TabIndex = 7
        Me.chkSubItems.Text = "Item has sub-items."
        Me.chkSubItems.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(63, 300)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(182, 16)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Report Category:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtReport
        '
        Me.txtReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReport.FormattingEnabled = True
        Me.txtReport.ItemHeight = 16
        Me.txtReport.Location = New System.Drawing.Point(251, 297)
        Me.txtReport.Name = "txtReport"
        Me.txtReport.Size = New System.Drawing.Size(150, 24)
        Me.txtReport.TabIndex = 11
        '
        'pnlNoSub
        '
        Me.pnlNoSub.Controls.Add(Me.Label26)
        Me.pnlNoSub.Controls.Add(Me.txtPrinter3)
        Me.pnlNoSub.Controls.Add(Me.chkInventory)
        Me.pnlNoSub.Controls.Add(Me.txtCounter)
        Me.pnlNoSub.Controls.Add(Me.chkCounter)
        Me.pnlNoSub.Controls.Add(Me.Label18)
        Me.pnlNoSub.Controls.Add(Me.txtKDS2)
        Me.pnlNoSub.Controls.Add(Me.Label19)
        Me.pnlNoSub.Controls.Add(Me.txtKDS1)
        Me.pnlNoSub.Controls.Add(Me.Label17)
        Me.pnlNoSub.Controls.Add(Me.cmbItemRef)
        Me.pnlNoSub.Controls.Add(Me.txtBarcode)
        Me.pnlNoSub.Controls.Add(Me.Label11)
        Me.pnlNoSub.Controls.Add(Me.Label10)
        Me.pnlNoSub.Controls.Add(Me.txtPrinter2)
        Me.pnlNoSub.Controls.Add(Me.Label9)
        Me.pnlNoSub.Controls.Add(Me.txtPrinter1)
        Me.pnlNoSub.Controls.Add(Me.Label8)
        Me.pnlNoSub.Controls.Add(Me.txtPrice)
        Me.pnlNoSub.Controls.Add(Me.txtTax)
        Me.pnlNoSub.Controls.Add(Me.Label7)
        Me.pnlNoSub.Location = New System.Drawing.Point(119, 402)
        Me.pnlNoSub.Name = "pnlNoSub"
        Me.pnlNoSub.Size = New System.Drawing.Size(409, 273)
        Me.pnlNoSub.TabIndex = 13
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(-57, 124)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(182, 16)
        Me.Label26.TabIndex = 91
        Me.Label26.Text = "Printer 3:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPrinter3
        '
        Me.txtPrinter3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtPrinter3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrinter3.FormattingEnabled = True
        Me.txtPrinter3.Location = New System.Drawing.Point(131, 121)
        Me.txtPrinter3.Name = "txtPrinter3"
        Me.txtPrinter3.Size = New System.Drawing.Size(150, 24)
        Me.txtPrinter3.TabIndex = 90
        '
        'chkInventory
        '
        Me.chkInventory.AutoSize = True
        Me.chkInventory.Location = New System.Drawing.Point(306, 7)
        Me.chkInventory.Name = "chkInventory"
        Me.chkInventory.Size = New System.Drawing.Size(93, 17)
        Me.chkInventory.TabIndex = 89
        Me.chkInventory.Text = "Inventory Item"
        Me.chkInventory.UseVisualStyleBackColor = True
        '
        'txtCounter
        '
        Me.txtCounter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCounter.Location = New System.Drawing.Point(306, 68)
        Me.txtCounter.Name = "txtCounter"
        Me.txtCounter.Size = New System.Drawing.Size(82, 22)
        Me.txtCounter.TabIndex = 88
        '
        'chkCounter
        '
        Me.chkCounter.AutoSize = True
        Me.chkCounter.Location = New System.Drawing.Point(306, 48)
        Me.chkCounter.Name = "chkCounter"
        Me.chkCounter.Size = New System.Drawing.Size(69, 17)
        Me.chkCounter.TabIndex = 87
        Me.chkCounter.Text = "Counter?"
        Me.chkCounter.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(-7, 184)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(133, 16)
        Me.Label18.TabIndex = 86
        Me.Label18.Text = "KDS 2:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtKDS2
        '
        Me.txtKDS2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtKDS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKDS2.FormattingEnabled = True
        Me.txtKDS2.Location = New System.Drawing.Point(132, 181)
        Me.txtKDS2.Name = "txtKDS2"
        Me.txtKDS2.Size = New System.Drawing.Size(150, 24)
        Me.txtKDS2.TabIndex = 84
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(-7, 154)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(133, 16)
        Me.Label19.TabIndex = 85
        Me.Label19.Text = "KDS 1:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtKDS1
        '
        Me.txtKDS1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtKDS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKDS1.FormattingEnabled = True
        Me.txtKDS1.Location = New System.Drawing.Point(132, 151)
        Me.txtKDS1.Name = "txtKDS1"
        Me.txtKDS1.Size = New System.Drawing.Size(150, 24)
        Me.txtKDS1.TabIndex = 83
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(-56, 243)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(182, 16)
        Me.Label17.TabIndex = 27
        Me.Label17.Text = "Sales Reference:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbItemRef
        '
        Me.cmbItemRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItemRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbItemRef.FormattingEnabled = True
        Me.cmbItemRef.Location = New System.Drawing.Point(132, 240)
        Me.cmbItemRef.Name = "cmbItemRef"
        Me.cmbItemRef.Size = New System.Drawing.Size(256, 24)
        Me.cmbItemRef.TabIndex = 26
        '
        'txtBarcode
        '
        Me.txtBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBarcode.Location = New System.Drawing.Point(132, 212)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(150, 22)
        Me.txtBarcode.TabIndex = 25
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(-56, 215)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(182, 16)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Barcode:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(-56, 94)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(182, 16)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Printer 2:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPrinter2
        '
        Me.txtPrinter2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtPrinter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrinter2.FormattingEnabled = True
        Me.txtPrinter2.Location = New System.Drawing.Point(132, 91)
        Me.txtPrinter2.Name = "txtPrinter2"
        Me.txtPrinter2.Size = New System.Drawing.Size(150, 24)
        Me.txtPrinter2.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(-56, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(182, 16)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Printer 1:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPrinter1
        '
        Me.txtPrinter1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtPrinter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrinter1.FormattingEnabled = True
        Me.txtPrinter1.Location = New System.Drawing.Point(132, 61)
        Me.txtPrinter1.Name = "txtPrinter1"
        Me.txtPrinter1.Size = New System.Drawing.Size(150, 24)
        Me.txtPrinter1.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(-56, 34)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(182, 16)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Taxcode:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPrice
        '
        Me.txtPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice.Location = New System.Drawing.Point(132, 3)
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(92, 22)
        Me.txtPrice.TabIndex = 8
        '
        'txtTax
        '
        Me.txtTax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTax.FormattingEnabled = True
        Me.txtTax.Location = New System.Drawing.Point(132, 31)
        Me.txtTax.Name = "txtTax"
        Me.txtTax.Size = New System.Drawing.Size(150, 24)
        Me.txtTax.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(-56, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(182, 16)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Item Price:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlSub
        '
        Me.pnlSub.Controls.Add(Me.Button3)
        Me.pnlSub.Location = New System.Drawing.Point(119, 415)
        Me.pnlSub.Name = "pnlSub"
        Me.pnlSub.Size = New System.Drawing.Size(395, 170)
        Me.pnlSub.TabIndex = 14
        Me.pnlSub.Visible = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.menu_green
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(144, 50)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 75)
        Me.Button3.TabIndex = 21
        Me.Button3.Tag = "btnColorGreen"
        Me.Button3.Text = "Setup Sub Items"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'txtDesc
        '
        Me.txtDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc.Location = New System.Drawing.Point(251, 92)
        Me.txtDesc.Multiline = True
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(277, 112)
        Me.txtDesc.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(63, 95)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(182, 16)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Description:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkSpecial
        '
        Me.chkSpecial.AutoSize = True
        Me.chkSpecial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSpecial.Location = New System.Drawing.Point(251, 380)
        Me.chkSpecial.Name = "chkSpecial"
        Me.chkSpecial.Size = New System.Drawing.Size(143, 20)
        Me.chkSpecial.TabIndex = 21
        Me.chkSpecial.Text = "Item Is A Special"
        Me.chkSpecial.UseVisualStyleBackColor = True
        '
        'pnlSpecial
        '
        Me.pnlSpecial.Controls.Add(Me.Button5)
        Me.pnlSpecial.Controls.Add(Me.txtTotalOptions)
        Me.pnlSpecial.Controls.Add(Me.Button6)
        Me.pnlSpecial.Controls.Add(Me.lbxSpeialItems)
        Me.pnlSpecial.Controls.Add(Me.Label15)
        Me.pnlSpecial.Controls.Add(Me.txtFreeOptions)
        Me.pnlSpecial.Controls.Add(Me.Label14)
        Me.pnlSpecial.Location = New System.Drawing.Point(119, 406)
        Me.pnlSpecial.Name = "pnlSpecial"
        Me.pnlSpecial.Size = New System.Drawing.Size(353, 213)
        Me.pnlSpecial.TabIndex = 22
        Me.pnlSpecial.Visible = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = My.Resources.Resources.menu_brown
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(250, 132)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(100, 75)
        Me.Button5.TabIndex = 25
        Me.Button5.Tag = "btnColorGray"
        Me.Button5.Text = "Edit Group"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'txtTotalOptions
        '
        Me.txtTotalOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalOptions.Location = New System.Drawing.Point(195, 31)
        Me.txtTotalOptions.Name = "txtTotalOptions"
        Me.txtTotalOptions.Size = New System.Drawing.Size(56, 22)
        Me.txtTotalOptions.TabIndex = 20
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.BackgroundImage = My.Resources.Resources.menu_green
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(250, 59)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(100, 75)
        Me.Button6.TabIndex = 24
        Me.Button6.Tag = "btnColorGreen"
        Me.Button6.Text = "Add Group"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'lbxSpeialItems
        '
        Me.lbxSpeialItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbxSpeialItems.FormattingEnabled = True
        Me.lbxSpeialItems.ItemHeight = 16
        Me.lbxSpeialItems.Location = New System.Drawing.Point(3, 59)
        Me.lbxSpeialItems.Name = "lbxSpeialItems"
        Me.lbxSpeialItems.Size = New System.Drawing.Size(241, 148)
        Me.lbxSpeialItems.TabIndex = 23
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(6, 34)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(183, 16)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "Total Options Allowed:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtFreeOptions
        '
        Me.txtFreeOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFreeOptions.Location = New System.Drawing.Point(195, 3)
        Me.txtFreeOptions.Name = "txtFreeOptions"
        Me.txtFreeOptions.Size = New System.Drawing.Size(56, 22)
        Me.txtFreeOptions.TabIndex = 18
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 6)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(183, 16)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "Total Free Options:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkToGo)
        Me.GroupBox1.Controls.Add(Me.chkDriveThru)
        Me.GroupBox1.Controls.Add(Me.chkForHere)
        Me.GroupBox1.Controls.Add(Me.chkUnavailable)
        Me.GroupBox1.Controls.Add(Me.chkBar)
        Me.GroupBox1.Controls.Add(Me.chkTable)
        Me.GroupBox1.Controls.Add(Me.chkDineIn)
        Me.GroupBox1.Controls.Add(Me.chkDelivery)
        Me.GroupBox1.Controls.Add(Me.chkTakeout)
        Me.GroupBox1.Controls.Add(Me.chkOnline)
        Me.GroupBox1.Location = New System.Drawing.Point(534, 198)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(262, 162)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Order Method Availability"
        '
        'chkToGo
        '
        Me.chkToGo.AutoSize = True
        Me.chkToGo.Checked = True
        Me.chkToGo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkToGo.Location = New System.Drawing.Point(132, 88)
        Me.chkToGo.Name = "chkToGo"
        Me.chkToGo.Size = New System.Drawing.Size(90, 17)
        Me.chkToGo.TabIndex = 9
        Me.chkToGo.Text = "To Go Orders"
        Me.chkToGo.UseVisualStyleBackColor = True
        '
        'chkDriveThru
        '
        Me.chkDriveThru.AutoSize = True
        Me.chkDriveThru.Checked = True
        Me.chkDriveThru.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDriveThru.Location = New System.Drawing.Point(6, 111)
        Me.chkDriveThru.Name = "chkDriveThru"
        Me.chkDriveThru.Size = New System.Drawing.Size(110, 17)
        Me.chkDriveThru.TabIndex = 8
        Me.chkDriveThru.Text = "Drive Thru Orders"
        Me.chkDriveThru.UseVisualStyleBackColor = True
        '
        'chkForHere
        '
        Me.chkForHere.AutoSize = True
        Me.chkForHere.Checked = True
        Me.chkForHere.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkForHere.Location = New System.Drawing.Point(6, 88)
        Me.chkForHere.Name = "chkForHere"
        Me.chkForHere.Size = New System.Drawing.Size(101, 17)
        Me.chkForHere.TabIndex = 7
        Me.chkForHere.Text = "For Here Orders"
        Me.chkForHere.UseVisualStyleBackColor = True
        '
        'chkUnavailable
        '
        Me.chkUnavailable.AutoSize = True
        Me.chkUnavailable.Location = New System.Drawing.Point(6, 134)
        Me.chkUnavailable.Name = "chkUnavailable"
        Me.chkUnavailable.Size = New System.Drawing.Size(82, 17)
        Me.chkUnavailable.TabIndex = 6
        Me.chkUnavailable.Text = "Unavailable"
        Me.chkUnavailable.UseVisualStyleBackColor = True
        '
        'chkBar
        '
        Me.chkBar.AutoSize = True
        Me.chkBar.Location = New System.Drawing.Point(132, 65)
        Me.chkBar.Name = "chkBar"
        Me.chkBar.Size = New System.Drawing.Size(76, 17)
        Me.chkBar.TabIndex = 5
        Me.chkBar.Text = "Bar Orders"
        Me.chkBar.UseVisualStyleBackColor = True
        '
        'chkTable
        '
        Me.chkTable.AutoSize = True
        Me.chkTable.Location = New System.Drawing.Point(132, 42)
        Me.chkTable.Name = "chkTable"
        Me.chkTable.Size = New System.Drawing.Size(126, 17)
        Me.chkTable.TabIndex = 4
        Me.chkTable.Text = "Table Service Orders"
        Me.chkTable.UseVisualStyleBackColor = True
        '
        'chkDineIn
        '
        Me.chkDineIn.AutoSize = True
        Me.chkDineIn.Location = New System.Drawing.Point(132, 19)
        Me.chkDineIn.Name = "chkDineIn"
        Me.chkDineIn.Size = New System.Drawing.Size(94, 17)
        Me.chkDineIn.TabIndex = 3
        Me.chkDineIn.Text = "Dine In Orders"
        Me.chkDineIn.UseVisualStyleBackColor = True
        '
        'chkDelivery
        '
        Me.chkDelivery.AutoSize = True
        Me.chkDelivery.Location = New System.Drawing.Point(6, 65)
        Me.chkDelivery.Name = "chkDelivery"
        Me.chkDelivery.Size = New System.Drawing.Size(98, 17)
        Me.chkDelivery.TabIndex = 2
        Me.chkDelivery.Text = "Delivery Orders"
        Me.chkDelivery.UseVisualStyleBackColor = True
        '
        'chkTakeout
        '
        Me.chkTakeout.AutoSize = True
        Me.chkTakeout.Location = New System.Drawing.Point(6, 42)
        Me.chkTakeout.Name = "chkTakeout"
        Me.chkTakeout.Size = New System.Drawing.Size(100, 17)
        Me.chkTakeout.TabIndex = 1
        Me.chkTakeout.Text = "Takeout Orders"
        Me.chkTakeout.UseVisualStyleBackColor = True
        '
        'chkOnline
        '
        Me.chkOnline.AutoSize = True
        Me.chkOnline.Location = New System.Drawing.Point(6, 19)
        Me.chkOnline.Name = "chkOnline"
        Me.chkOnline.Size = New System.Drawing.Size(99, 17)
        Me.chkOnline.TabIndex = 0
        Me.chkOnline.Text = "Online Ordering"
        Me.chkOnline.UseVisualStyleBackColor = True
        '
        'cmbTimeset
        '
        Me.cmbTimeset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTimeset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTimeset.FormattingEnabled = True
        Me.cmbTimeset.Items.AddRange(New Object() {"Blue", "Brown", "Green", "Orange", "Pink", "Red"})
        Me.cmbTimeset.Location = New System.Drawing.Point(251, 327)
        Me.cmbTimeset.Name = "cmbTimeset"
        Me.cmbTimeset.Size = New System.Drawing.Size(150, 24)
        Me.cmbTimeset.TabIndex = 25
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(177, 330)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(68, 16)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "Timeset:"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkOpenOption)
        Me.GroupBox2.Controls.Add(Me.chkOpenItem)
        Me.GroupBox2.Controls.Add(Me.chkOptions)
        Me.GroupBox2.Controls.Add(Me.chkDiscount)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.chkDrink)
        Me.GroupBox2.Controls.Add(Me.chkApp)
        Me.GroupBox2.Location = New System.Drawing.Point(802, 23)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(210, 118)
        Me.GroupBox2.TabIndex = 24
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Special Item Types"
        '
        'chkOpenOption
        '
        Me.chkOpenOption.AutoSize = True
        Me.chkOpenOption.Location = New System.Drawing.Point(119, 85)
        Me.chkOpenOption.Name = "chkOpenOption"
        Me.chkOpenOption.Size = New System.Drawing.Size(86, 17)
        Me.chkOpenOption.TabIndex = 8
        Me.chkOpenOption.Text = "Open Option"
        Me.chkOpenOption.UseVisualStyleBackColor = True
        '
        'chkOpenItem
        '
        Me.chkOpenItem.AutoSize = True
        Me.chkOpenItem.Location = New System.Drawing.Point(119, 65)
        Me.chkOpenItem.Name = "chkOpenItem"
        Me.chkOpenItem.Size = New System.Drawing.Size(75, 17)
        Me.chkOpenItem.TabIndex = 7
        Me.chkOpenItem.Text = "Open Item"
        Me.chkOpenItem.UseVisualStyleBackColor = True
        '
        'chkOptions
        '
        Me.chkOptions.AutoSize = True
        Me.chkOptions.Location = New System.Drawing.Point(6, 65)
        Me.chkOptions.Name = "chkOptions"
        Me.chkOptions.Size = New System.Drawing.Size(118, 17)
        Me.chkOptions.TabIndex = 6
        Me.chkOptions.Text = "Don't Allow Options"
        Me.chkOptions.UseVisualStyleBackColor = True
        '
        'chkDiscount
        '
        Me.chkDiscount.AutoSize = True
        Me.chkDiscount.Location = New System.Drawing.Point(119, 42)
        Me.chkDiscount.Name = "chkDiscount"
        Me.chkDiscount.Size = New System.Drawing.Size(88, 17)
        Me.chkDiscount.TabIndex = 5
        Me.chkDiscount.Text = "Discountable"
        Me.chkDiscount.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(119, 19)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(63, 17)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "Giftcard"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'chkDrink
        '
        Me.chkDrink.AutoSize = True
        Me.chkDrink.Location = New System.Drawing.Point(6, 42)
        Me.chkDrink.Name = "chkDrink"
        Me.chkDrink.Size = New System.Drawing.Size(51, 17)
        Me.chkDrink.TabIndex = 3
        Me.chkDrink.Text = "Drink"
        Me.chkDrink.UseVisualStyleBackColor = True
        '
        'chkApp
        '
        Me.chkApp.AutoSize = True
        Me.chkApp.Location = New System.Drawing.Point(6, 19)
        Me.chkApp.Name = "chkApp"
        Me.chkApp.Size = New System.Drawing.Size(70, 17)
        Me.chkApp.TabIndex = 2
        Me.chkApp.Text = "Appetizer"
        Me.chkApp.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(116, 242)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(129, 16)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "Website Position:"
        '
        'txtPos
        '
        Me.txtPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPos.Location = New System.Drawing.Point(251, 239)
        Me.txtPos.Name = "txtPos"
        Me.txtPos.Size = New System.Drawing.Size(93, 22)
        Me.txtPos.TabIndex = 28
        '
        'ImgDialog
        '
        Me.ImgDialog.FileName = "OpenFileDialog1"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(146, 213)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(98, 16)
        Me.Label38.TabIndex = 32
        Me.Label38.Text = "Ticket Order:"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(250, 210)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(93, 22)
        Me.TextBox1.TabIndex = 33
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cmbUnit)
        Me.GroupBox5.Controls.Add(Me.Label39)
        Me.GroupBox5.Controls.Add(Me.chkQty)
        Me.GroupBox5.Location = New System.Drawing.Point(802, 204)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(210, 93)
        Me.GroupBox5.TabIndex = 34
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Request Quantity?"
        '
        'cmbUnit
        '
        Me.cmbUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUnit.FormattingEnabled = True
        Me.cmbUnit.ItemHeight = 16
        Me.cmbUnit.Items.AddRange(New Object() {"LB", "KG", "OZ", "MG"})
        Me.cmbUnit.Location = New System.Drawing.Point(46, 54)
        Me.cmbUnit.Name = "cmbUnit"
        Me.cmbUnit.Size = New System.Drawing.Size(144, 24)
        Me.cmbUnit.TabIndex = 35
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(5, 57)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(35, 16)
        Me.Label39.TabIndex = 29
        Me.Label39.Text = "Unit"
        '
        'chkQty
        '
        Me.chkQty.AutoSize = True
        Me.chkQty.Location = New System.Drawing.Point(8, 31)
        Me.chkQty.Name = "chkQty"
        Me.chkQty.Size = New System.Drawing.Size(108, 17)
        Me.chkQty.TabIndex = 10
        Me.chkQty.Text = "Request Quantity"
        Me.chkQty.UseVisualStyleBackColor = True
        '
        'pnlPriceLevels
        '
        Me.pnlPriceLevels.Controls.Add(Me.Button9)
        Me.pnlPriceLevels.Controls.Add(Me.txtPrice10)
        Me.pnlPriceLevels.Controls.Add(Me.lblPrice10)
        Me.pnlPriceLevels.Controls.Add(Me.txtPrice9)
        Me.pnlPriceLevels.Controls.Add(Me.lblPrice9)
        Me.pnlPriceLevels.Controls.Add(Me.txtPrice8)
        Me.pnlPriceLevels.Controls.Add(Me.lblPrice8)
        Me.pnlPriceLevels.Controls.Add(Me.txtPrice7)
        Me.pnlPriceLevels.Controls.Add(Me.lblPrice7)
        Me.pnlPriceLevels.Controls.Add(Me.txtPrice6)
        Me.pnlPriceLevels.Controls.Add(Me.lblPrice6)
        Me.pnlPriceLevels.Controls.Add(Me.txtPrice5)
        Me.pnlPriceLevels.Controls.Add(Me.lblPrice5)
        Me.pnlPriceLevels.Controls.Add(Me.txtPrice4)
        Me.pnlPriceLevels.Controls.Add(Me.lblPrice4)
        Me.pnlPriceLevels.Controls.Add(Me.txtPrice3)
        Me.pnlPriceLevels.Controls.Add(Me.lblPrice3)
        Me.pnlPriceLevels.Controls.Add(Me.txtPrice2)
        Me.pnlPriceLevels.Controls.Add(Me.lblPrice2)
        Me.pnlPriceLevels.Controls.Add(Me.txtPrice1)
        Me.pnlPriceLevels.Controls.Add(Me.lblPrice1)
        Me.pnlPriceLevels.Location = New System.Drawing.Point(812, 303)
        Me.pnlPriceLevels.Name = "pnlPriceLevels"
        Me.pnlPriceLevels.Size = New System.Drawing.Size(200, 330)
        Me.pnlPriceLevels.TabIndex = 35
        Me.pnlPriceLevels.TabStop = False
        Me.pnlPriceLevels.Text = "Price Levels"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(63, 302)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(75, 23)
        Me.Button9.TabIndex = 51
        Me.Button9.Text = "Auto Price"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'txtPrice10
        '
        Me.txtPrice10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice10.Location = New System.Drawing.Point(119, 271)
        Me.txtPrice10.Name = "txtPrice10"
        Me.txtPrice10.Size = New System.Drawing.Size(75, 22)
        Me.txtPrice10.TabIndex = 50
        '
        'lblPrice10
        '
        Me.lblPrice10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice10.Location = New System.Drawing.Point(9, 271)
        Me.lblPrice10.Name = "lblPrice10"
        Me.lblPrice10.Size = New System.Drawing.Size(104, 22)
        Me.lblPrice10.TabIndex = 49
        Me.lblPrice10.Text = "Shipping Cost"
        Me.lblPrice10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPrice9
        '
        Me.txtPrice9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice9.Location = New System.Drawing.Point(119, 243)
        Me.txtPrice9.Name = "txtPrice9"
        Me.txtPrice9.Size = New System.Drawing.Size(75, 22)
        Me.txtPrice9.TabIndex = 48
        '
        'lblPrice9
        '
        Me.lblPrice9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice9.Location = New System.Drawing.Point(9, 243)
        Me.lblPrice9.Name = "lblPrice9"
        Me.lblPrice9.Size = New System.Drawing.Size(104, 22)
        Me.lblPrice9.TabIndex = 47
        Me.lblPrice9.Text = "Shipping Cost"
        Me.lblPrice9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPrice8
        '
        Me.txtPrice8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice8.Location = New System.Drawing.Point(119, 215)
        Me.txtPrice8.Name = "txtPrice8"
        Me.txtPrice8.Size = New System.Drawing.Size(75, 22)
        Me.txtPrice8.TabIndex = 46
        '
        'lblPrice8
        '
        Me.lblPrice8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice8.Location = New System.Drawing.Point(9, 215)
        Me.lblPrice8.Name = "lblPrice8"
        Me.lblPrice8.Size = New System.Drawing.Size(104, 22)
        Me.lblPrice8.TabIndex = 45
        Me.lblPrice8.Text = "Shipping Cost"
        Me.lblPrice8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPrice7
        '
        Me.txtPrice7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice7.Location = New System.Drawing.Point(119, 187)
        Me.txtPrice7.Name = "txtPrice7"
        Me.txtPrice7.Size = New System.Drawing.Size(75, 22)
        Me.txtPrice7.TabIndex = 44
        '
        'lblPrice7
        '
        Me.lblPrice7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice7.Location = New System.Drawing.Point(9, 187)
        Me.lblPrice7.Name = "lblPrice7"
        Me.lblPrice7.Size = New System.Drawing.Size(104, 22)
        Me.lblPrice7.TabIndex = 43
        Me.lblPrice7.Text = "Shipping Cost"
        Me.lblPrice7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPrice6
        '
        Me.txtPrice6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice6.Location = New System.Drawing.Point(119, 159)
        Me.txtPrice6.Name = "txtPrice6"
        Me.txtPrice6.Size = New System.Drawing.Size(75, 22)
        Me.txtPrice6.TabIndex = 42
        '
        'lblPrice6
        '
        Me.lblPrice6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice6.Location = New System.Drawing.Point(9, 159)
        Me.lblPrice6.Name = "lblPrice6"
        Me.lblPrice6.Size = New System.Drawing.Size(104, 22)
        Me.lblPrice6.TabIndex = 41
        Me.lblPrice6.Text = "Shipping Cost"
        Me.lblPrice6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPrice5
        '
        Me.txtPrice5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice5.Location = New System.Drawing.Point(119, 131)
        Me.txtPrice5.Name = "txtPrice5"
        Me.txtPrice5.Size = New System.Drawing.Size(75, 22)
        Me.txtPrice5.TabIndex = 40
        '
        'lblPrice5
        '
        Me.lblPrice5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice5.Location = New System.Drawing.Point(9, 131)
        Me.lblPrice5.Name = "lblPrice5"
        Me.lblPrice5.Size = New System.Drawing.Size(104, 22)
        Me.lblPrice5.TabIndex = 39
        Me.lblPrice5.Text = "Shipping Cost"
        Me.lblPrice5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPrice4
        '
        Me.txtPrice4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice4.Location = New System.Drawing.Point(119, 103)
        Me.txtPrice4.Name = "txtPrice4"
        Me.txtPrice4.Size = New System.Drawing.Size(75, 22)
        Me.txtPrice4.TabIndex = 38
        '
        'lblPrice4
        '
        Me.lblPrice4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice4.Location = New System.Drawing.Point(9, 103)
        Me.lblPrice4.Name = "lblPrice4"
        Me.lblPrice4.Size = New System.Drawing.Size(104, 22)
        Me.lblPrice4.TabIndex = 37
        Me.lblPrice4.Text = "Shipping Cost"
        Me.lblPrice4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPrice3
        '
        Me.txtPrice3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice3.Location = New System.Drawing.Point(119, 75)
        Me.txtPrice3.Name = "txtPrice3"
        Me.txtPrice3.Size = New System.Drawing.Size(75, 22)
        Me.txtPrice3.TabIndex = 36
        '
        'lblPrice3
        '
        Me.lblPrice3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice3.Location = New System.Drawing.Point(9, 75)
        Me.lblPrice3.Name = "lblPrice3"
        Me.lblPrice3.Size = New System.Drawing.Size(104, 22)
        Me.lblPrice3.TabIndex = 35
        Me.lblPrice3.Text = "Shipping Cost"
        Me.lblPrice3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPrice2
        '
        Me.txtPrice2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice2.Location = New System.Drawing.Point(119, 47)
        Me.txtPrice2.Name = "txtPrice2"
        Me.txtPrice2.Size = New System.Drawing.Size(75, 22)
        Me.txtPrice2.TabIndex = 34
        '
        'lblPrice2
        '
        Me.lblPrice2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice2.Location = New System.Drawing.Point(9, 47)
        Me.lblPrice2.Name = "lblPrice2"
        Me.lblPrice2.Size = New System.Drawing.Size(104, 22)
        Me.lblPrice2.TabIndex = 33
        Me.lblPrice2.Text = "Shipping Cost"
        Me.lblPrice2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPrice1
        '
        Me.txtPrice1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice1.Location = New System.Drawing.Point(119, 19)
        Me.txtPrice1.Name = "txtPrice1"
        Me.txtPrice1.Size = New System.Drawing.Size(75, 22)
        Me.txtPrice1.TabIndex = 32
        '
        'lblPrice1
        '
        Me.lblPrice1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice1.Location = New System.Drawing.Point(9, 19)
        Me.lblPrice1.Name = "lblPrice1"
        Me.lblPrice1.Size = New System.Drawing.Size(104, 22)
        Me.lblPrice1.TabIndex = 31
        Me.lblPrice1.Text = "Shipping Cost"
        Me.lblPrice1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.BackgroundImage = My.Resources.Resources.menu_brown
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatAppearance.BorderSize = 0
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Location = New System.Drawing.Point(454, 675)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(115, 90)
        Me.btnDelete.TabIndex = 20
        Me.btnDelete.Tag = "btnColorGray"
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        Me.btnDelete.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.menu_green
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(906, 675)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(115, 90)
        Me.Button1.TabIndex = 19
        Me.Button1.Tag = "btnColorGreen"
        Me.Button1.Text = "Save"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.menu_red
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(3, 675)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(115, 90)
        Me.Button2.TabIndex = 18
        Me.Button2.Tag = "btnColorRed"
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'grpInventory
        '
        Me.grpInventory.Controls.Add(Me.Label25)
        Me.grpInventory.Controls.Add(Me.cmbInvType)
        Me.grpInventory.Controls.Add(Me.Label24)
        Me.grpInventory.Controls.Add(Me.cmbInvDept)
        Me.grpInventory.Controls.Add(Me.Label23)
        Me.grpInventory.Controls.Add(Me.cmbInvUnit)
        Me.grpInventory.Controls.Add(Me.Label22)
        Me.grpInventory.Controls.Add(Me.cmbInvUnitType)
        Me.grpInventory.Controls.Add(Me.txtInvCost)
        Me.grpInventory.Controls.Add(Me.Label21)
        Me.grpInventory.Controls.Add(Me.txtInvStock)
        Me.grpInventory.Controls.Add(Me.Label20)
        Me.grpInventory.Controls.Add(Me.txtInvName)
        Me.grpInventory.Controls.Add(Me.Label13)
        Me.grpInventory.Location = New System.Drawing.Point(534, 366)
        Me.grpInventory.Name = "grpInventory"
        Me.grpInventory.Size = New System.Drawing.Size(272, 227)
        Me.grpInventory.TabIndex = 36
        Me.grpInventory.TabStop = False
        Me.grpInventory.Text = "Inventory Item"
        Me.grpInventory.Visible = False
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(-68, 196)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(182, 16)
        Me.Label25.TabIndex = 22
        Me.Label25.Text = "Type:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbInvType
        '
        Me.cmbInvType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInvType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbInvType.FormattingEnabled = True
        Me.cmbInvType.ItemHeight = 16
        Me.cmbInvType.Location = New System.Drawing.Point(121, 193)
        Me.cmbInvType.Name = "cmbInvType"
        Me.cmbInvType.Size = New System.Drawing.Size(145, 24)
        Me.cmbInvType.TabIndex = 21
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(-68, 166)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(182, 16)
        Me.Label24.TabIndex = 20
        Me.Label24.Text = "Department:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbInvDept
        '
        Me.cmbInvDept.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInvDept.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbInvDept.FormattingEnabled = True
        Me.cmbInvDept.ItemHeight = 16
        Me.cmbInvDept.Location = New System.Drawing.Point(121, 163)
        Me.cmbInvDept.Name = "cmbInvDept"
        Me.cmbInvDept.Size = New System.Drawing.Size(145, 24)
        Me.cmbInvDept.TabIndex = 19
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(-68, 136)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(182, 16)
        Me.Label23.TabIndex = 18
        Me.Label23.Text = "Unit:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbInvUnit
        '
        Me.cmbInvUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInvUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbInvUnit.FormattingEnabled = True
        Me.cmbInvUnit.ItemHeight = 16
        Me.cmbInvUnit.Location = New System.Drawing.Point(121, 133)
        Me.cmbInvUnit.Name = "cmbInvUnit"
        Me.cmbInvUnit.Size = New System.Drawing.Size(145, 24)
        Me.cmbInvUnit.TabIndex = 17
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(-67, 106)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(182, 16)
        Me.Label22.TabIndex = 16
        Me.Label22.Text = "Unit Type:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbInvUnitType
        '
        Me.cmbInvUnitType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInvUnitType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbInvUnitType.FormattingEnabled = True
        Me.cmbInvUnitType.ItemHeight = 16
        Me.cmbInvUnitType.Items.AddRange(New Object() {"Volume - Liquid", "Volume - Dry", "Quantity"})
        Me.cmbInvUnitType.Location = New System.Drawing.Point(122, 103)
        Me.cmbInvUnitType.Name = "cmbInvUnitType"
        Me.cmbInvUnitType.Size = New System.Drawing.Size(144, 24)
        Me.cmbInvUnitType.TabIndex = 15
        '
        'txtInvCost
        '
        Me.txtInvCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvCost.Location = New System.Drawing.Point(121, 75)
        Me.txtInvCost.Name = "txtInvCost"
        Me.txtInvCost.Size = New System.Drawing.Size(145, 22)
        Me.txtInvCost.TabIndex = 14
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(-67, 78)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(182, 16)
        Me.Label21.TabIndex = 13
        Me.Label21.Text = "Cost per Unit:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtInvStock
        '
        Me.txtInvStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvStock.Location = New System.Drawing.Point(121, 47)
        Me.txtInvStock.Name = "txtInvStock"
        Me.txtInvStock.Size = New System.Drawing.Size(145, 22)
        Me.txtInvStock.TabIndex = 12
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(-67, 50)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(182, 16)
        Me.Label20.TabIndex = 11
        Me.Label20.Text = "Stock Number:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtInvName
        '
        Me.txtInvName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvName.Location = New System.Drawing.Point(121, 19)
        Me.txtInvName.Name = "txtInvName"
        Me.txtInvName.Size = New System.Drawing.Size(145, 22)
        Me.txtInvName.TabIndex = 10
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(-67, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(182, 16)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Name:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnImage)
        Me.GroupBox3.Controls.Add(Me.Button8)
        Me.GroupBox3.Controls.Add(Me.Button7)
        Me.GroupBox3.Location = New System.Drawing.Point(540, 22)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(239, 170)
        Me.GroupBox3.TabIndex = 92
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Item Image"
        '
        'btnImage
        '
        Me.btnImage.BackColor = System.Drawing.Color.Transparent
        Me.btnImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImage.FlatAppearance.BorderSize = 0
        Me.btnImage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImage.Location = New System.Drawing.Point(84, 15)
        Me.btnImage.Name = "btnImage"
        Me.btnImage.Size = New System.Drawing.Size(71, 71)
        Me.btnImage.TabIndex = 27
        Me.btnImage.Tag = ""
        Me.btnImage.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Transparent
        Me.Button8.BackgroundImage = My.Resources.Resources.menu_red
        Me.Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(3, 89)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(115, 75)
        Me.Button8.TabIndex = 26
        Me.Button8.Tag = "btnColorRed"
        Me.Button8.Text = "Remove Image"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.BackgroundImage = My.Resources.Resources.menu_green
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(118, 89)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(115, 75)
        Me.Button7.TabIndex = 25
        Me.Button7.Tag = "btnColorGreen"
        Me.Button7.Text = "Add Image"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'frmMenu_Items
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.grpInventory)
        Me.Controls.Add(Me.pnlPriceLevels)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtPos)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmbTimeset)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.chkSpecial)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtDesc)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtReport)
        Me.Controls.Add(Me.chkSubItems)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtColor)
        Me.Controls.Add(Me.txtCat)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtAbb)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pnlNoSub)
        Me.Controls.Add(Me.pnlSpecial)
        Me.Controls.Add(Me.pnlSub)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmMenu_Items"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Menu Item"
        Me.TopMost = True
        Me.pnlNoSub.ResumeLayout(False)
        Me.pnlNoSub.PerformLayout()
        Me.pnlSub.ResumeLayout(False)
        Me.pnlSpecial.ResumeLayout(False)
        Me.pnlSpecial.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.pnlPriceLevels.ResumeLayout(False)
        Me.pnlPriceLevels.PerformLayout()
        Me.grpInventory.ResumeLayout(False)
        Me.grpInventory.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
