<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu_SubItems_Edit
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
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPrinter2 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPrinter1 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPrice = New System.Windows.Forms.TextBox()
        Me.txtTax = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAbb = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbItemRef = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtKDS2 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtKDS1 = New System.Windows.Forms.ComboBox()
        Me.chkUnavailable = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCounter = New System.Windows.Forms.TextBox()
        Me.chkCounter = New System.Windows.Forms.CheckBox()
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPrinter3 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtColor = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnImage = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.imgDialog = New System.Windows.Forms.OpenFileDialog()
        Me.pnlPriceLevels.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(259, 339)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(182, 16)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "Printer 2:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPrinter2
        '
        Me.txtPrinter2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtPrinter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrinter2.FormattingEnabled = True
        Me.txtPrinter2.Location = New System.Drawing.Point(447, 336)
        Me.txtPrinter2.Name = "txtPrinter2"
        Me.txtPrinter2.Size = New System.Drawing.Size(150, 24)
        Me.txtPrinter2.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(259, 309)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(182, 16)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Printer 1:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPrinter1
        '
        Me.txtPrinter1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtPrinter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrinter1.FormattingEnabled = True
        Me.txtPrinter1.Location = New System.Drawing.Point(447, 306)
        Me.txtPrinter1.Name = "txtPrinter1"
        Me.txtPrinter1.Size = New System.Drawing.Size(150, 24)
        Me.txtPrinter1.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(259, 279)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(182, 16)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Taxcode:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPrice
        '
        Me.txtPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice.Location = New System.Drawing.Point(447, 218)
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(92, 22)
        Me.txtPrice.TabIndex = 3
        '
        'txtTax
        '
        Me.txtTax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTax.FormattingEnabled = True
        Me.txtTax.Location = New System.Drawing.Point(447, 276)
        Me.txtTax.Name = "txtTax"
        Me.txtTax.Size = New System.Drawing.Size(150, 24)
        Me.txtTax.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(259, 221)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(182, 16)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Item Price:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAbb
        '
        Me.txtAbb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAbb.Location = New System.Drawing.Point(447, 190)
        Me.txtAbb.Name = "txtAbb"
        Me.txtAbb.Size = New System.Drawing.Size(236, 22)
        Me.txtAbb.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(259, 193)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(182, 16)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "Alternate Name:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtName
        '
        Me.txtName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(447, 162)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(236, 22)
        Me.txtName.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(259, 165)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(182, 16)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "Item Name:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.btnDelete.TabIndex = 46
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
        Me.Button1.TabIndex = 45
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
        Me.Button2.TabIndex = 44
        Me.Button2.Tag = "btnColorRed"
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'txtBarcode
        '
        Me.txtBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBarcode.Location = New System.Drawing.Point(447, 456)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(150, 22)
        Me.txtBarcode.TabIndex = 48
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(259, 459)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(182, 16)
        Me.Label11.TabIndex = 47
        Me.Label11.Text = "Barcode:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(259, 487)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(182, 16)
        Me.Label17.TabIndex = 50
        Me.Label17.Text = "Sales Reference:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbItemRef
        '
        Me.cmbItemRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItemRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbItemRef.FormattingEnabled = True
        Me.cmbItemRef.Location = New System.Drawing.Point(447, 484)
        Me.cmbItemRef.Name = "cmbItemRef"
        Me.cmbItemRef.Size = New System.Drawing.Size(214, 24)
        Me.cmbItemRef.TabIndex = 49
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(308, 429)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(133, 16)
        Me.Label18.TabIndex = 90
        Me.Label18.Text = "KDS 2:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtKDS2
        '
        Me.txtKDS2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtKDS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKDS2.FormattingEnabled = True
        Me.txtKDS2.Location = New System.Drawing.Point(447, 426)
        Me.txtKDS2.Name = "txtKDS2"
        Me.txtKDS2.Size = New System.Drawing.Size(150, 24)
        Me.txtKDS2.TabIndex = 88
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(308, 399)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(133, 16)
        Me.Label19.TabIndex = 89
        Me.Label19.Text = "KDS 1:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtKDS1
        '
        Me.txtKDS1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtKDS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKDS1.FormattingEnabled = True
        Me.txtKDS1.Location = New System.Drawing.Point(447, 396)
        Me.txtKDS1.Name = "txtKDS1"
        Me.txtKDS1.Size = New System.Drawing.Size(150, 24)
        Me.txtKDS1.TabIndex = 87
        '
        'chkUnavailable
        '
        Me.chkUnavailable.AutoSize = True
        Me.chkUnavailable.Location = New System.Drawing.Point(447, 545)
        Me.chkUnavailable.Name = "chkUnavailable"
        Me.chkUnavailable.Size = New System.Drawing.Size(82, 17)
        Me.chkUnavailable.TabIndex = 91
        Me.chkUnavailable.Text = "Unavailable"
        Me.chkUnavailable.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.CustomFormat = "yyyyMMdd"
        Me.DateTimePicker1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Location = New System.Drawing.Point(447, 517)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(252, 22)
        Me.DateTimePicker1.TabIndex = 92
        Me.DateTimePicker1.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(259, 522)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(182, 16)
        Me.Label1.TabIndex = 93
        Me.Label1.Text = "Tap Date:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label1.Visible = False
        '
        'txtCounter
        '
        Me.txtCounter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCounter.Location = New System.Drawing.Point(515, 564)
        Me.txtCounter.Name = "txtCounter"
        Me.txtCounter.Size = New System.Drawing.Size(82, 22)
        Me.txtCounter.TabIndex = 95
        '
        'chkCounter
        '
        Me.chkCounter.AutoSize = True
        Me.chkCounter.Location = New System.Drawing.Point(447, 568)
        Me.chkCounter.Name = "chkCounter"
        Me.chkCounter.Size = New System.Drawing.Size(69, 17)
        Me.chkCounter.TabIndex = 94
        Me.chkCounter.Text = "Counter?"
        Me.chkCounter.UseVisualStyleBackColor = True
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
        Me.pnlPriceLevels.Location = New System.Drawing.Point(705, 336)
        Me.pnlPriceLevels.Name = "pnlPriceLevels"
        Me.pnlPriceLevels.Size = New System.Drawing.Size(200, 330)
        Me.pnlPriceLevels.TabIndex = 96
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
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(259, 369)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(182, 16)
        Me.Label2.TabIndex = 98
        Me.Label2.Text = "Printer 3:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPrinter3
        '
        Me.txtPrinter3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtPrinter3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrinter3.FormattingEnabled = True
        Me.txtPrinter3.Location = New System.Drawing.Point(447, 366)
        Me.txtPrinter3.Name = "txtPrinter3"
        Me.txtPrinter3.Size = New System.Drawing.Size(150, 24)
        Me.txtPrinter3.TabIndex = 97
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(259, 249)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(182, 16)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "Button Color:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtColor
        '
        Me.txtColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColor.FormattingEnabled = True
        Me.txtColor.ItemHeight = 16
        Me.txtColor.Items.AddRange(New Object() {"Blue", "Brown", "Green", "Orange", "Pink", "Red"})
        Me.txtColor.Location = New System.Drawing.Point(447, 246)
        Me.txtColor.Name = "txtColor"
        Me.txtColor.Size = New System.Drawing.Size(150, 24)
        Me.txtColor.TabIndex = 99
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnImage)
        Me.GroupBox3.Controls.Add(Me.Button8)
        Me.GroupBox3.Controls.Add(Me.Button7)
        Me.GroupBox3.Location = New System.Drawing.Point(705, 160)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(239, 170)
        Me.GroupBox3.TabIndex = 101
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
        'imgDialog
        '
        Me.imgDialog.FileName = "OpenFileDialog1"
        '
        'frmMenu_SubItems_Edit
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtColor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPrinter3)
        Me.Controls.Add(Me.pnlPriceLevels)
        Me.Controls.Add(Me.txtCounter)
        Me.Controls.Add(Me.chkCounter)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.chkUnavailable)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtKDS2)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtKDS1)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.cmbItemRef)
        Me.Controls.Add(Me.txtBarcode)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.txtAbb)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtPrinter2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtPrinter1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtPrice)
        Me.Controls.Add(Me.txtTax)
        Me.Controls.Add(Me.Label7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmMenu_SubItems_Edit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Sub-Item"
        Me.TopMost = True
        Me.pnlPriceLevels.ResumeLayout(False)
        Me.pnlPriceLevels.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtPrinter2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPrinter1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents txtTax As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtAbb As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbItemRef As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtKDS2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtKDS1 As System.Windows.Forms.ComboBox
    Friend WithEvents chkUnavailable As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtCounter As System.Windows.Forms.TextBox
    Friend WithEvents chkCounter As System.Windows.Forms.CheckBox
    Friend WithEvents pnlPriceLevels As System.Windows.Forms.GroupBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents txtPrice10 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice10 As System.Windows.Forms.Label
    Friend WithEvents txtPrice9 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice9 As System.Windows.Forms.Label
    Friend WithEvents txtPrice8 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice8 As System.Windows.Forms.Label
    Friend WithEvents txtPrice7 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice7 As System.Windows.Forms.Label
    Friend WithEvents txtPrice6 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice6 As System.Windows.Forms.Label
    Friend WithEvents txtPrice5 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice5 As System.Windows.Forms.Label
    Friend WithEvents txtPrice4 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice4 As System.Windows.Forms.Label
    Friend WithEvents txtPrice3 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice3 As System.Windows.Forms.Label
    Friend WithEvents txtPrice2 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice2 As System.Windows.Forms.Label
    Friend WithEvents txtPrice1 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPrinter3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtColor As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnImage As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents imgDialog As System.Windows.Forms.OpenFileDialog
End Class
