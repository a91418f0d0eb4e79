<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu_MultiItems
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
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.cmbCategory = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.lbxItems = New System.Windows.Forms.CheckedListBox()
        Me.txtPrice = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbTimeset = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtReport = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtColor = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPrinter2 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPrinter1 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTax = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.hasDineIn = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.hasTakeout = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.hasDelivery = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.hasTable = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.hasBar = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.hasOnline = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtSetType = New System.Windows.Forms.ComboBox()
        Me.txtSetOption = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtKDS2 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtKDS1 = New System.Windows.Forms.ComboBox()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtSetCounter = New System.Windows.Forms.ComboBox()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtSetRecommended = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmbDiscount = New System.Windows.Forms.ComboBox()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.cmbItemType = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtPrinter3 = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(788, 710)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(65, 23)
        Me.Button27.TabIndex = 92
        Me.Button27.Text = "Remove"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(747, 343)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(75, 23)
        Me.Button29.TabIndex = 95
        Me.Button29.Text = "Update"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(295, 79)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(75, 23)
        Me.Button13.TabIndex = 69
        Me.Button13.Text = "Update"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(295, 109)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(75, 23)
        Me.Button14.TabIndex = 70
        Me.Button14.Text = "Update"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(295, 139)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(75, 23)
        Me.Button15.TabIndex = 71
        Me.Button15.Text = "Update"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(295, 169)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(75, 23)
        Me.Button16.TabIndex = 72
        Me.Button16.Text = "Update"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(788, 620)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(65, 23)
        Me.Button17.TabIndex = 74
        Me.Button17.Text = "Remove"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(788, 650)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(65, 23)
        Me.Button18.TabIndex = 76
        Me.Button18.Text = "Remove"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(747, 620)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(35, 23)
        Me.Button19.TabIndex = 73
        Me.Button19.Text = "Add"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(747, 650)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(35, 23)
        Me.Button20.TabIndex = 75
        Me.Button20.Text = "Add"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(747, 314)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(75, 23)
        Me.Button23.TabIndex = 84
        Me.Button23.Text = "Update"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(747, 284)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(75, 23)
        Me.Button24.TabIndex = 83
        Me.Button24.Text = "Update"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(788, 680)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(65, 23)
        Me.Button25.TabIndex = 88
        Me.Button25.Text = "Remove"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'cmbCategory
        '
        Me.cmbCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.cmbCategory.FormattingEnabled = True
        Me.cmbCategory.Location = New System.Drawing.Point(151, 90)
        Me.cmbCategory.Name = "cmbCategory"
        Me.cmbCategory.Size = New System.Drawing.Size(292, 32)
        Me.cmbCategory.TabIndex = 29
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(12, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1000, 33)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Multi Item Edit"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.Button1.TabIndex = 28
        Me.Button1.Tag = "btnColorGreen"
        Me.Button1.Text = "Done"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(151, 714)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 23)
        Me.Button2.TabIndex = 30
        Me.Button2.Text = "Check All"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(323, 714)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 23)
        Me.Button3.TabIndex = 31
        Me.Button3.Text = "Check None"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'lbxItems
        '
        Me.lbxItems.CheckOnClick = True
        Me.lbxItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lbxItems.FormattingEnabled = True
        Me.lbxItems.Location = New System.Drawing.Point(151, 128)
        Me.lbxItems.Name = "lbxItems"
        Me.lbxItems.Size = New System.Drawing.Size(292, 580)
        Me.lbxItems.TabIndex = 32
        '
        'txtPrice
        '
        Me.txtPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice.Location = New System.Drawing.Point(591, 48)
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(150, 22)
        Me.txtPrice.TabIndex = 34
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(449, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(136, 16)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "Item Price:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbTimeset
        '
        Me.cmbTimeset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTimeset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTimeset.FormattingEnabled = True
        Me.cmbTimeset.Location = New System.Drawing.Point(591, 136)
        Me.cmbTimeset.Name = "cmbTimeset"
        Me.cmbTimeset.Size = New System.Drawing.Size(150, 24)
        Me.cmbTimeset.TabIndex = 40
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(517, 139)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(68, 16)
        Me.Label16.TabIndex = 39
        Me.Label16.Text = "Timeset:"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(452, 109)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(133, 16)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Report Category:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtReport
        '
        Me.txtReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReport.FormattingEnabled = True
        Me.txtReport.ItemHeight = 16
        Me.txtReport.Location = New System.Drawing.Point(591, 106)
        Me.txtReport.Name = "txtReport"
        Me.txtReport.Size = New System.Drawing.Size(150, 24)
        Me.txtReport.TabIndex = 37
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(452, 79)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 16)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "Color:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtColor
        '
        Me.txtColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColor.FormattingEnabled = True
        Me.txtColor.ItemHeight = 16
        Me.txtColor.Items.AddRange(New Object() {"Blue", "Brown", "Green", "Orange", "Pink", "Red"})
        Me.txtColor.Location = New System.Drawing.Point(591, 76)
        Me.txtColor.Name = "txtColor"
        Me.txtColor.Size = New System.Drawing.Size(150, 24)
        Me.txtColor.TabIndex = 35
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(452, 229)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(133, 16)
        Me.Label10.TabIndex = 46
        Me.Label10.Text = "Printer 2:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPrinter2
        '
        Me.txtPrinter2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtPrinter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrinter2.FormattingEnabled = True
        Me.txtPrinter2.Location = New System.Drawing.Point(591, 226)
        Me.txtPrinter2.Name = "txtPrinter2"
        Me.txtPrinter2.Size = New System.Drawing.Size(150, 24)
        Me.txtPrinter2.TabIndex = 43
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(452, 199)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(133, 16)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "Printer 1:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPrinter1
        '
        Me.txtPrinter1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtPrinter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrinter1.FormattingEnabled = True
        Me.txtPrinter1.Location = New System.Drawing.Point(591, 196)
        Me.txtPrinter1.Name = "txtPrinter1"
        Me.txtPrinter1.Size = New System.Drawing.Size(150, 24)
        Me.txtPrinter1.TabIndex = 42
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(452, 169)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(133, 16)
        Me.Label8.TabIndex = 44
        Me.Label8.Text = "Taxcode:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTax
        '
        Me.txtTax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTax.FormattingEnabled = True
        Me.txtTax.Location = New System.Drawing.Point(591, 166)
        Me.txtTax.Name = "txtTax"
        Me.txtTax.Size = New System.Drawing.Size(150, 24)
        Me.txtTax.TabIndex = 41
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(133, 16)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = "Dine In:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'hasDineIn
        '
        Me.hasDineIn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.hasDineIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hasDineIn.FormattingEnabled = True
        Me.hasDineIn.Items.AddRange(New Object() {"No", "Yes"})
        Me.hasDineIn.Location = New System.Drawing.Point(139, 19)
        Me.hasDineIn.Name = "hasDineIn"
        Me.hasDineIn.Size = New System.Drawing.Size(150, 24)
        Me.hasDineIn.TabIndex = 47
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(133, 16)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "Takeout:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'hasTakeout
        '
        Me.hasTakeout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.hasTakeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hasTakeout.FormattingEnabled = True
        Me.hasTakeout.Items.AddRange(New Object() {"No", "Yes"})
        Me.hasTakeout.Location = New System.Drawing.Point(139, 49)
        Me.hasTakeout.Name = "hasTakeout"
        Me.hasTakeout.Size = New System.Drawing.Size(150, 24)
        Me.hasTakeout.TabIndex = 49
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(0, 82)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(133, 16)
        Me.Label6.TabIndex = 52
        Me.Label6.Text = "Delivery:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'hasDelivery
        '
        Me.hasDelivery.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.hasDelivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hasDelivery.FormattingEnabled = True
        Me.hasDelivery.Items.AddRange(New Object() {"No", "Yes"})
        Me.hasDelivery.Location = New System.Drawing.Point(139, 79)
        Me.hasDelivery.Name = "hasDelivery"
        Me.hasDelivery.Size = New System.Drawing.Size(150, 24)
        Me.hasDelivery.TabIndex = 51
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(0, 112)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(133, 16)
        Me.Label11.TabIndex = 54
        Me.Label11.Text = "Table Service:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'hasTable
        '
        Me.hasTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.hasTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hasTable.FormattingEnabled = True
        Me.hasTable.Items.AddRange(New Object() {"No", "Yes"})
        Me.hasTable.Location = New System.Drawing.Point(139, 109)
        Me.hasTable.Name = "hasTable"
        Me.hasTable.Size = New System.Drawing.Size(150, 24)
        Me.hasTable.TabIndex = 53
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(0, 142)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(133, 16)
        Me.Label12.TabIndex = 56
        Me.Label12.Text = "Bar:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'hasBar
        '
        Me.hasBar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.hasBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hasBar.FormattingEnabled = True
        Me.hasBar.Items.AddRange(New Object() {"No", "Yes"})
        Me.hasBar.Location = New System.Drawing.Point(139, 139)
        Me.hasBar.Name = "hasBar"
        Me.hasBar.Size = New System.Drawing.Size(150, 24)
        Me.hasBar.TabIndex = 55
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(0, 172)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(133, 16)
        Me.Label13.TabIndex = 58
        Me.Label13.Text = "Online:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'hasOnline
        '
        Me.hasOnline.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.hasOnline.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hasOnline.FormattingEnabled = True
        Me.hasOnline.Items.AddRange(New Object() {"No", "Yes"})
        Me.hasOnline.Location = New System.Drawing.Point(139, 169)
        Me.hasOnline.Name = "hasOnline"
        Me.hasOnline.Size = New System.Drawing.Size(150, 24)
        Me.hasOnline.TabIndex = 57
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button16)
        Me.GroupBox1.Controls.Add(Me.Button15)
        Me.GroupBox1.Controls.Add(Me.Button14)
        Me.GroupBox1.Controls.Add(Me.Button13)
        Me.GroupBox1.Controls.Add(Me.Button12)
        Me.GroupBox1.Controls.Add(Me.Button11)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.hasDineIn)
        Me.GroupBox1.Controls.Add(Me.hasOnline)
        Me.GroupBox1.Controls.Add(Me.hasTakeout)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.hasBar)
        Me.GroupBox1.Controls.Add(Me.hasDelivery)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.hasTable)
        Me.GroupBox1.Location = New System.Drawing.Point(455, 410)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(398, 204)
        Me.GroupBox1.TabIndex = 59
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Item Availability"
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(295, 49)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(75, 23)
        Me.Button12.TabIndex = 68
        Me.Button12.Text = "Update"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(295, 19)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(75, 23)
        Me.Button11.TabIndex = 67
        Me.Button11.Text = "Update"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(747, 48)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 60
        Me.Button4.Text = "Update"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(747, 76)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 61
        Me.Button5.Text = "Update"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(747, 106)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 62
        Me.Button6.Text = "Update"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(747, 136)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 23)
        Me.Button7.TabIndex = 63
        Me.Button7.Text = "Update"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(747, 166)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(75, 23)
        Me.Button8.TabIndex = 64
        Me.Button8.Text = "Update"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(747, 196)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(75, 23)
        Me.Button9.TabIndex = 65
        Me.Button9.Text = "Update"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(747, 226)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(75, 23)
        Me.Button10.TabIndex = 66
        Me.Button10.Text = "Update"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(455, 653)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(133, 16)
        Me.Label15.TabIndex = 71
        Me.Label15.Text = "Type Modifier:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSetType
        '
        Me.txtSetType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSetType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetType.FormattingEnabled = True
        Me.txtSetType.Location = New System.Drawing.Point(591, 650)
        Me.txtSetType.Name = "txtSetType"
        Me.txtSetType.Size = New System.Drawing.Size(150, 24)
        Me.txtSetType.TabIndex = 69
        '
        'txtSetOption
        '
        Me.txtSetOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSetOption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetOption.FormattingEnabled = True
        Me.txtSetOption.Location = New System.Drawing.Point(591, 620)
        Me.txtSetOption.Name = "txtSetOption"
        Me.txtSetOption.Size = New System.Drawing.Size(150, 24)
        Me.txtSetOption.TabIndex = 68
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(471, 623)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(117, 16)
        Me.Label17.TabIndex = 67
        Me.Label17.Text = "Option Modifier:"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(452, 317)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(133, 16)
        Me.Label18.TabIndex = 82
        Me.Label18.Text = "KDS 2:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtKDS2
        '
        Me.txtKDS2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtKDS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKDS2.FormattingEnabled = True
        Me.txtKDS2.Location = New System.Drawing.Point(591, 314)
        Me.txtKDS2.Name = "txtKDS2"
        Me.txtKDS2.Size = New System.Drawing.Size(150, 24)
        Me.txtKDS2.TabIndex = 80
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(452, 287)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(133, 16)
        Me.Label19.TabIndex = 81
        Me.Label19.Text = "KDS 1:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtKDS1
        '
        Me.txtKDS1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtKDS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKDS1.FormattingEnabled = True
        Me.txtKDS1.Location = New System.Drawing.Point(591, 284)
        Me.txtKDS1.Name = "txtKDS1"
        Me.txtKDS1.Size = New System.Drawing.Size(150, 24)
        Me.txtKDS1.TabIndex = 79
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(747, 680)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(35, 23)
        Me.Button26.TabIndex = 87
        Me.Button26.Text = "Add"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(452, 683)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(133, 16)
        Me.Label20.TabIndex = 86
        Me.Label20.Text = "Counter Set:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSetCounter
        '
        Me.txtSetCounter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSetCounter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetCounter.FormattingEnabled = True
        Me.txtSetCounter.Location = New System.Drawing.Point(591, 680)
        Me.txtSetCounter.Name = "txtSetCounter"
        Me.txtSetCounter.Size = New System.Drawing.Size(150, 24)
        Me.txtSetCounter.TabIndex = 85
        '
        'Button28
        '
        Me.Button28.Location = New System.Drawing.Point(747, 710)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(35, 23)
        Me.Button28.TabIndex = 91
        Me.Button28.Text = "Add"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(452, 713)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(133, 16)
        Me.Label21.TabIndex = 90
        Me.Label21.Text = "Recommended:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSetRecommended
        '
        Me.txtSetRecommended.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSetRecommended.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetRecommended.FormattingEnabled = True
        Me.txtSetRecommended.Location = New System.Drawing.Point(591, 710)
        Me.txtSetRecommended.Name = "txtSetRecommended"
        Me.txtSetRecommended.Size = New System.Drawing.Size(150, 24)
        Me.txtSetRecommended.TabIndex = 89
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(452, 346)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(133, 16)
        Me.Label22.TabIndex = 94
        Me.Label22.Text = "Discountable:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbDiscount
        '
        Me.cmbDiscount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDiscount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDiscount.FormattingEnabled = True
        Me.cmbDiscount.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbDiscount.Location = New System.Drawing.Point(591, 343)
        Me.cmbDiscount.Name = "cmbDiscount"
        Me.cmbDiscount.Size = New System.Drawing.Size(150, 24)
        Me.cmbDiscount.TabIndex = 93
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.cmbType.FormattingEnabled = True
        Me.cmbType.Items.AddRange(New Object() {"Menu Categories", "Inventory Departments"})
        Me.cmbType.Location = New System.Drawing.Point(151, 52)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(292, 32)
        Me.cmbType.TabIndex = 96
        '
        'Button30
        '
        Me.Button30.Location = New System.Drawing.Point(788, 373)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(65, 23)
        Me.Button30.TabIndex = 100
        Me.Button30.Text = "Remove"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Button31
        '
        Me.Button31.Location = New System.Drawing.Point(747, 373)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(35, 23)
        Me.Button31.TabIndex = 99
        Me.Button31.Text = "Add"
        Me.Button31.UseVisualStyleBackColor = True
        '
        'cmbItemType
        '
        Me.cmbItemType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItemType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbItemType.FormattingEnabled = True
        Me.cmbItemType.Items.AddRange(New Object() {"Drink", "Appetizer"})
        Me.cmbItemType.Location = New System.Drawing.Point(591, 373)
        Me.cmbItemType.Name = "cmbItemType"
        Me.cmbItemType.Size = New System.Drawing.Size(150, 24)
        Me.cmbItemType.TabIndex = 98
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(505, 376)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(81, 16)
        Me.Label23.TabIndex = 97
        Me.Label23.Text = "Item Type:"
        '
        'Button32
        '
        Me.Button32.Location = New System.Drawing.Point(747, 255)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(75, 23)
        Me.Button32.TabIndex = 103
        Me.Button32.Text = "Update"
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(452, 258)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(133, 16)
        Me.Label24.TabIndex = 102
        Me.Label24.Text = "Printer 3:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPrinter3
        '
        Me.txtPrinter3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtPrinter3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrinter3.FormattingEnabled = True
        Me.txtPrinter3.Location = New System.Drawing.Point(591, 255)
        Me.txtPrinter3.Name = "txtPrinter3"
        Me.txtPrinter3.Size = New System.Drawing.Size(150, 24)
        Me.txtPrinter3.TabIndex = 101
        '
        'frmMenu_MultiItems
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.Button32)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.txtPrinter3)
        Me.Controls.Add(Me.Button30)
        Me.Controls.Add(Me.Button31)
        Me.Controls.Add(Me.cmbItemType)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.cmbType)
        Me.Controls.Add(Me.Button29)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.cmbDiscount)
        Me.Controls.Add(Me.Button27)
        Me.Controls.Add(Me.Button28)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtSetRecommended)
        Me.Controls.Add(Me.Button25)
        Me.Controls.Add(Me.Button26)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txtSetCounter)
        Me.Controls.Add(Me.Button23)
        Me.Controls.Add(Me.Button24)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtKDS2)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtKDS1)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtSetType)
        Me.Controls.Add(Me.txtSetOption)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtPrinter2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtPrinter1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtTax)
        Me.Controls.Add(Me.cmbTimeset)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtReport)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtColor)
        Me.Controls.Add(Me.txtPrice)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lbxItems)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.cmbCategory)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmMenu_MultiItems"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Multi Item Edit"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents lbxItems As System.Windows.Forms.CheckedListBox
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbTimeset As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtReport As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtColor As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtPrinter2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPrinter1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtTax As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents hasDineIn As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents hasTakeout As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents hasDelivery As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents hasTable As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents hasBar As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents hasOnline As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtSetType As System.Windows.Forms.ComboBox
    Friend WithEvents txtSetOption As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtKDS2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtKDS1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtSetCounter As System.Windows.Forms.ComboBox
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtSetRecommended As System.Windows.Forms.ComboBox
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbDiscount As System.Windows.Forms.ComboBox
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents cmbItemType As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtPrinter3 As System.Windows.Forms.ComboBox
End Class
