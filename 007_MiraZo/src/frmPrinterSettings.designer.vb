Partial Class frmPrinterSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrinterSettings))
        Me.txtPrinter0 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDineIn1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTakeout1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDelivery1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTable1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtBar1 = New System.Windows.Forms.TextBox()
        Me.txtForHere1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnTill = New System.Windows.Forms.Button()
        Me.txtNumPrinters = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDrawer1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDrawer2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkSeat1 = New System.Windows.Forms.CheckBox()
        Me.chkSeat2 = New System.Windows.Forms.CheckBox()
        Me.chkSeat3 = New System.Windows.Forms.CheckBox()
        Me.chkSeat4 = New System.Windows.Forms.CheckBox()
        Me.chkSeat5 = New System.Windows.Forms.CheckBox()
        Me.chkWin5 = New System.Windows.Forms.CheckBox()
        Me.chkWin4 = New System.Windows.Forms.CheckBox()
        Me.chkWin3 = New System.Windows.Forms.CheckBox()
        Me.chkWin2 = New System.Windows.Forms.CheckBox()
        Me.chkWin1 = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtDriveThru1 = New System.Windows.Forms.TextBox()
        Me.txtToGo1 = New System.Windows.Forms.TextBox()
        Me.txtDriveThru2 = New System.Windows.Forms.TextBox()
        Me.txtToGo2 = New System.Windows.Forms.TextBox()
        Me.txtForHere2 = New System.Windows.Forms.TextBox()
        Me.txtBar2 = New System.Windows.Forms.TextBox()
        Me.txtTable2 = New System.Windows.Forms.TextBox()
        Me.txtDelivery2 = New System.Windows.Forms.TextBox()
        Me.txtTakeout2 = New System.Windows.Forms.TextBox()
        Me.txtDineIn2 = New System.Windows.Forms.TextBox()
        Me.txtDriveThru3 = New System.Windows.Forms.TextBox()
        Me.txtToGo3 = New System.Windows.Forms.TextBox()
        Me.txtForHere3 = New System.Windows.Forms.TextBox()
        Me.txtBar3 = New System.Windows.Forms.TextBox()
        Me.txtTable3 = New System.Windows.Forms.TextBox()
        Me.txtDelivery3 = New System.Windows.Forms.TextBox()
        Me.txtTakeout3 = New System.Windows.Forms.TextBox()
        Me.txtDineIn3 = New System.Windows.Forms.TextBox()
        Me.txtDriveThru4 = New System.Windows.Forms.TextBox()
        Me.txtToGo4 = New System.Windows.Forms.TextBox()
        Me.txtForHere4 = New System.Windows.Forms.TextBox()
        Me.txtBar4 = New System.Windows.Forms.TextBox()
        Me.txtTable4 = New System.Windows.Forms.TextBox()
        Me.txtDelivery4 = New System.Windows.Forms.TextBox()
        Me.txtTakeout4 = New System.Windows.Forms.TextBox()
        Me.txtDineIn4 = New System.Windows.Forms.TextBox()
        Me.txtDriveThru5 = New System.Windows.Forms.TextBox()
        Me.txtToGo5 = New System.Windows.Forms.TextBox()
        Me.txtForHere5 = New System.Windows.Forms.TextBox()
        Me.txtBar5 = New System.Windows.Forms.TextBox()
        Me.txtTable5 = New System.Windows.Forms.TextBox()
        Me.txtDelivery5 = New System.Windows.Forms.TextBox()
        Me.txtTakeout5 = New System.Windows.Forms.TextBox()
        Me.txtDineIn5 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.chkDotMatrix = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cmbMonitor = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cmbDisplay = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtLine1 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtDisplayName = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbPole = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtScale = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmbScale = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtDriveThru6 = New System.Windows.Forms.TextBox()
        Me.txtToGo6 = New System.Windows.Forms.TextBox()
        Me.txtForHere6 = New System.Windows.Forms.TextBox()
        Me.txtBar6 = New System.Windows.Forms.TextBox()
        Me.txtTable6 = New System.Windows.Forms.TextBox()
        Me.txtDelivery6 = New System.Windows.Forms.TextBox()
        Me.txtTakeout6 = New System.Windows.Forms.TextBox()
        Me.txtDineIn6 = New System.Windows.Forms.TextBox()
        Me.chkWin6 = New System.Windows.Forms.CheckBox()
        Me.chkSeat6 = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDriveThru7 = New System.Windows.Forms.TextBox()
        Me.txtToGo7 = New System.Windows.Forms.TextBox()
        Me.txtForHere7 = New System.Windows.Forms.TextBox()
        Me.txtBar7 = New System.Windows.Forms.TextBox()
        Me.txtTable7 = New System.Windows.Forms.TextBox()
        Me.txtDelivery7 = New System.Windows.Forms.TextBox()
        Me.txtTakeout7 = New System.Windows.Forms.TextBox()
        Me.txtDineIn7 = New System.Windows.Forms.TextBox()
        Me.chkWin7 = New System.Windows.Forms.CheckBox()
        Me.chkSeat7 = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtDriveThru8 = New System.Windows.Forms.TextBox()
        Me.txtToGo8 = New System.Windows.Forms.TextBox()
        Me.txtForHere8 = New System.Windows.Forms.TextBox()
        Me.txtBar8 = New System.Windows.Forms.TextBox()
        Me.txtTable8 = New System.Windows.Forms.TextBox()
        Me.txtDelivery8 = New System.Windows.Forms.TextBox()
        Me.txtTakeout8 = New System.Windows.Forms.TextBox()
        Me.txtDineIn8 = New System.Windows.Forms.TextBox()
        Me.chkWin8 = New System.Windows.Forms.CheckBox()
        Me.chkSeat8 = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtDriveThru9 = New System.Windows.Forms.TextBox()
        Me.txtToGo9 = New System.Windows.Forms.TextBox()
        Me.txtForHere9 = New System.Windows.Forms.TextBox()
        Me.txtBar9 = New System.Windows.Forms.TextBox()
        Me.txtTable9 = New System.Windows.Forms.TextBox()
        Me.txtDelivery9 = New System.Windows.Forms.TextBox()
        Me.txtTakeout9 = New System.Windows.Forms.TextBox()
        Me.txtDineIn9 = New System.Windows.Forms.TextBox()
        Me.chkWin9 = New System.Windows.Forms.CheckBox()
        Me.chkSeat9 = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtDriveThru10 = New System.Windows.Forms.TextBox()
        Me.txtToGo10 = New System.Windows.Forms.TextBox()
        Me.txtForHere10 = New System.Windows.Forms.TextBox()
        Me.txtBar10 = New System.Windows.Forms.TextBox()
        Me.txtTable10 = New System.Windows.Forms.TextBox()
        Me.txtDelivery10 = New System.Windows.Forms.TextBox()
        Me.txtTakeout10 = New System.Windows.Forms.TextBox()
        Me.txtDineIn10 = New System.Windows.Forms.TextBox()
        Me.chkWin10 = New System.Windows.Forms.CheckBox()
        Me.chkSeat10 = New System.Windows.Forms.CheckBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtPrinter0
        '
        Me.txtPrinter0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtPrinter0.Location = New System.Drawing.Point(859, 114)
        Me.txtPrinter0.Name = "txtPrinter0"
        Me.txtPrinter0.Size = New System.Drawing.Size(143, 26)
        Me.txtPrinter0.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(719, 117)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 20)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Receipt Printer:"
        '
        'txtDineIn1
        '
        Me.txtDineIn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDineIn1.Location = New System.Drawing.Point(112, 53)
        Me.txtDineIn1.Name = "txtDineIn1"
        Me.txtDineIn1.Size = New System.Drawing.Size(107, 26)
        Me.txtDineIn1.TabIndex = 24
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(129, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 20)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Printer 1"
        '
        'txtTakeout1
        '
        Me.txtTakeout1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTakeout1.Location = New System.Drawing.Point(112, 85)
        Me.txtTakeout1.Name = "txtTakeout1"
        Me.txtTakeout1.Size = New System.Drawing.Size(107, 26)
        Me.txtTakeout1.TabIndex = 26
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(240, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 20)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Printer 2"
        '
        'txtDelivery1
        '
        Me.txtDelivery1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDelivery1.Location = New System.Drawing.Point(112, 117)
        Me.txtDelivery1.Name = "txtDelivery1"
        Me.txtDelivery1.Size = New System.Drawing.Size(107, 26)
        Me.txtDelivery1.TabIndex = 28
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(351, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 20)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Printer 3"
        '
        'txtTable1
        '
        Me.txtTable1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTable1.Location = New System.Drawing.Point(112, 149)
        Me.txtTable1.Name = "txtTable1"
        Me.txtTable1.Size = New System.Drawing.Size(107, 26)
        Me.txtTable1.TabIndex = 30
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(466, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 20)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Printer 4"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(578, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 20)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "Printer 5"
        '
        'txtBar1
        '
        Me.txtBar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtBar1.Location = New System.Drawing.Point(112, 181)
        Me.txtBar1.Name = "txtBar1"
        Me.txtBar1.Size = New System.Drawing.Size(107, 26)
        Me.txtBar1.TabIndex = 32
        '
        'txtForHere1
        '
        Me.txtForHere1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtForHere1.Location = New System.Drawing.Point(112, 213)
        Me.txtForHere1.Name = "txtForHere1"
        Me.txtForHere1.Size = New System.Drawing.Size(107, 26)
        Me.txtForHere1.TabIndex = 34
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_button_red
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(14, 690)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(122, 66)
        Me.Button1.TabIndex = 36
        Me.Button1.Tag = "btnColorRed"
        Me.Button1.Text = "Close"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'btnTill
        '
        Me.btnTill.BackColor = System.Drawing.Color.DarkGreen
        Me.btnTill.BackgroundImage = CType(resources.GetObject("btnTill.BackgroundImage"), System.Drawing.Image)
        Me.btnTill.FlatAppearance.BorderSize = 0
        Me.btnTill.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTill.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTill.ForeColor = System.Drawing.Color.White
        Me.btnTill.Location = New System.Drawing.Point(890, 690)
        Me.btnTill.Name = "btnTill"
        Me.btnTill.Size = New System.Drawing.Size(122, 66)
        Me.btnTill.TabIndex = 35
        Me.btnTill.Tag = "btnColorGreen"
        Me.btnTill.Text = "Save Settings"
        Me.btnTill.UseVisualStyleBackColor = False
        '
        'txtNumPrinters
        '
        Me.txtNumPrinters.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtNumPrinters.Location = New System.Drawing.Point(859, 210)
        Me.txtNumPrinters.Name = "txtNumPrinters"
        Me.txtNumPrinters.Size = New System.Drawing.Size(143, 26)
        Me.txtNumPrinters.TabIndex = 38
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(689, 213)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(164, 20)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "Number of Printers:"
        '
        'txtDrawer1
        '
        Me.txtDrawer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDrawer1.Location = New System.Drawing.Point(859, 146)
        Me.txtDrawer1.Name = "txtDrawer1"
        Me.txtDrawer1.Size = New System.Drawing.Size(143, 26)
        Me.txtDrawer1.TabIndex = 40
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(721, 149)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(132, 20)
        Me.Label9.TabIndex = 39
        Me.Label9.Text = "Cash Drawer 1:"
        '
        'txtDrawer2
        '
        Me.txtDrawer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDrawer2.Location = New System.Drawing.Point(859, 178)
        Me.txtDrawer2.Name = "txtDrawer2"
        Me.txtDrawer2.Size = New System.Drawing.Size(143, 26)
        Me.txtDrawer2.TabIndex = 42
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(721, 181)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(132, 20)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "Cash Drawer 2:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(49, 309)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 20)
        Me.Label11.TabIndex = 43
        Me.Label11.Text = "Seat?"
        '
        'chkSeat1
        '
        Me.chkSeat1.AutoSize = True
        Me.chkSeat1.BackColor = System.Drawing.Color.White
        Me.chkSeat1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSeat1.Location = New System.Drawing.Point(112, 309)
        Me.chkSeat1.Name = "chkSeat1"
        Me.chkSeat1.Size = New System.Drawing.Size(15, 14)
        Me.chkSeat1.TabIndex = 44
        Me.chkSeat1.UseVisualStyleBackColor = False
        '
        'chkSeat2
        '
        Me.chkSeat2.AutoSize = True
        Me.chkSeat2.BackColor = System.Drawing.Color.White
        Me.chkSeat2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSeat2.Location = New System.Drawing.Point(225, 309)
        Me.chkSeat2.Name = "chkSeat2"
        Me.chkSeat2.Size = New System.Drawing.Size(15, 14)
        Me.chkSeat2.TabIndex = 45
        Me.chkSeat2.UseVisualStyleBackColor = False
        '
        'chkSeat3
        '
        Me.chkSeat3.AutoSize = True
        Me.chkSeat3.BackColor = System.Drawing.Color.White
        Me.chkSeat3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSeat3.Location = New System.Drawing.Point(338, 309)
        Me.chkSeat3.Name = "chkSeat3"
        Me.chkSeat3.Size = New System.Drawing.Size(15, 14)
        Me.chkSeat3.TabIndex = 46
        Me.chkSeat3.UseVisualStyleBackColor = False
        '
        'chkSeat4
        '
        Me.chkSeat4.AutoSize = True
        Me.chkSeat4.BackColor = System.Drawing.Color.White
        Me.chkSeat4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSeat4.Location = New System.Drawing.Point(451, 309)
        Me.chkSeat4.Name = "chkSeat4"
        Me.chkSeat4.Size = New System.Drawing.Size(15, 14)
        Me.chkSeat4.TabIndex = 47
        Me.chkSeat4.UseVisualStyleBackColor = False
        '
        'chkSeat5
        '
        Me.chkSeat5.AutoSize = True
        Me.chkSeat5.BackColor = System.Drawing.Color.White
        Me.chkSeat5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSeat5.Location = New System.Drawing.Point(564, 309)
        Me.chkSeat5.Name = "chkSeat5"
        Me.chkSeat5.Size = New System.Drawing.Size(15, 14)
        Me.chkSeat5.TabIndex = 48
        Me.chkSeat5.UseVisualStyleBackColor = False
        '
        'chkWin5
        '
        Me.chkWin5.AutoSize = True
        Me.chkWin5.BackColor = System.Drawing.Color.White
        Me.chkWin5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWin5.Location = New System.Drawing.Point(564, 329)
        Me.chkWin5.Name = "chkWin5"
        Me.chkWin5.Size = New System.Drawing.Size(15, 14)
        Me.chkWin5.TabIndex = 55
        Me.chkWin5.UseVisualStyleBackColor = False
        '
        'chkWin4
        '
        Me.chkWin4.AutoSize = True
        Me.chkWin4.BackColor = System.Drawing.Color.White
        Me.chkWin4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWin4.Location = New System.Drawing.Point(451, 329)
        Me.chkWin4.Name = "chkWin4"
        Me.chkWin4.Size = New System.Drawing.Size(15, 14)
        Me.chkWin4.TabIndex = 54
        Me.chkWin4.UseVisualStyleBackColor = False
        '
        'chkWin3
        '
        Me.chkWin3.AutoSize = True
        Me.chkWin3.BackColor = System.Drawing.Color.White
        Me.chkWin3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWin3.Location = New System.Drawing.Point(338, 329)
        Me.chkWin3.Name = "chkWin3"
        Me.chkWin3.Size = New System.Drawing.Size(15, 14)
        Me.chkWin3.TabIndex = 53
        Me.chkWin3.UseVisualStyleBackColor = False
        '
        'chkWin2
        '
        Me.chkWin2.AutoSize = True
        Me.chkWin2.BackColor = System.Drawing.Color.White
        Me.chkWin2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWin2.Location = New System.Drawing.Point(225, 329)
        Me.chkWin2.Name = "chkWin2"
        Me.chkWin2.Size = New System.Drawing.Size(15, 14)
        Me.chkWin2.TabIndex = 52
        Me.chkWin2.UseVisualStyleBackColor = False
        '
        'chkWin1
        '
        Me.chkWin1.AutoSize = True
        Me.chkWin1.BackColor = System.Drawing.Color.White
        Me.chkWin1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWin1.Location = New System.Drawing.Point(112, 329)
        Me.chkWin1.Name = "chkWin1"
        Me.chkWin1.Size = New System.Drawing.Size(15, 14)
        Me.chkWin1.TabIndex = 51
        Me.chkWin1.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(16, 329)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 20)
        Me.Label12.TabIndex = 50
        Me.Label12.Text = "Windows?"
        '
        'txtDriveThru1
        '
        Me.txtDriveThru1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDriveThru1.Location = New System.Drawing.Point(112, 277)
        Me.txtDriveThru1.Name = "txtDriveThru1"
        Me.txtDriveThru1.Size = New System.Drawing.Size(107, 26)
        Me.txtDriveThru1.TabIndex = 58
        '
        'txtToGo1
        '
        Me.txtToGo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtToGo1.Location = New System.Drawing.Point(112, 245)
        Me.txtToGo1.Name = "txtToGo1"
        Me.txtToGo1.Size = New System.Drawing.Size(107, 26)
        Me.txtToGo1.TabIndex = 57
        '
        'txtDriveThru2
        '
        Me.txtDriveThru2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDriveThru2.Location = New System.Drawing.Point(225, 277)
        Me.txtDriveThru2.Name = "txtDriveThru2"
        Me.txtDriveThru2.Size = New System.Drawing.Size(107, 26)
        Me.txtDriveThru2.TabIndex = 66
        '
        'txtToGo2
        '
        Me.txtToGo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtToGo2.Location = New System.Drawing.Point(225, 245)
        Me.txtToGo2.Name = "txtToGo2"
        Me.txtToGo2.Size = New System.Drawing.Size(107, 26)
        Me.txtToGo2.TabIndex = 65
        '
        'txtForHere2
        '
        Me.txtForHere2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtForHere2.Location = New System.Drawing.Point(225, 213)
        Me.txtForHere2.Name = "txtForHere2"
        Me.txtForHere2.Size = New System.Drawing.Size(107, 26)
        Me.txtForHere2.TabIndex = 64
        '
        'txtBar2
        '
        Me.txtBar2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtBar2.Location = New System.Drawing.Point(225, 181)
        Me.txtBar2.Name = "txtBar2"
        Me.txtBar2.Size = New System.Drawing.Size(107, 26)
        Me.txtBar2.TabIndex = 63
        '
        'txtTable2
        '
        Me.txtTable2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTable2.Location = New System.Drawing.Point(225, 149)
        Me.txtTable2.Name = "txtTable2"
        Me.txtTable2.Size = New System.Drawing.Size(107, 26)
        Me.txtTable2.TabIndex = 62
        '
        'txtDelivery2
        '
        Me.txtDelivery2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDelivery2.Location = New System.Drawing.Point(225, 117)
        Me.txtDelivery2.Name = "txtDelivery2"
        Me.txtDelivery2.Size = New System.Drawing.Size(107, 26)
        Me.txtDelivery2.TabIndex = 61
        '
        'txtTakeout2
        '
        Me.txtTakeout2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTakeout2.Location = New System.Drawing.Point(225, 85)
        Me.txtTakeout2.Name = "txtTakeout2"
        Me.txtTakeout2.Size = New System.Drawing.Size(107, 26)
        Me.txtTakeout2.TabIndex = 60
        '
        'txtDineIn2
        '
        Me.txtDineIn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDineIn2.Location = New System.Drawing.Point(225, 53)
        Me.txtDineIn2.Name = "txtDineIn2"
        Me.txtDineIn2.Size = New System.Drawing.Size(107, 26)
        Me.txtDineIn2.TabIndex = 59
        '
        'txtDriveThru3
        '
        Me.txtDriveThru3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDriveThru3.Location = New System.Drawing.Point(338, 277)
        Me.txtDriveThru3.Name = "txtDriveThru3"
        Me.txtDriveThru3.Size = New System.Drawing.Size(107, 26)
        Me.txtDriveThru3.TabIndex = 74
        '
        'txtToGo3
        '
        Me.txtToGo3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtToGo3.Location = New System.Drawing.Point(338, 245)
        Me.txtToGo3.Name = "txtToGo3"
        Me.txtToGo3.Size = New System.Drawing.Size(107, 26)
        Me.txtToGo3.TabIndex = 73
        '
        'txtForHere3
        '
        Me.txtForHere3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtForHere3.Location = New System.Drawing.Point(338, 213)
        Me.txtForHere3.Name = "txtForHere3"
        Me.txtForHere3.Size = New System.Drawing.Size(107, 26)
        Me.txtForHere3.TabIndex = 72
        '
        'txtBar3
        '
        Me.txtBar3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtBar3.Location = New System.Drawing.Point(338, 181)
        Me.txtBar3.Name = "txtBar3"
        Me.txtBar3.Size = New System.Drawing.Size(107, 26)
        Me.txtBar3.TabIndex = 71
        '
        'txtTable3
        '
        Me.txtTable3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTable3.Location = New System.Drawing.Point(338, 149)
        Me.txtTable3.Name = "txtTable3"
        Me.txtTable3.Size = New System.Drawing.Size(107, 26)
        Me.txtTable3.TabIndex = 70
        '
        'txtDelivery3
        '
        Me.txtDelivery3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDelivery3.Location = New System.Drawing.Point(338, 117)
        Me.txtDelivery3.Name = "txtDelivery3"
        Me.txtDelivery3.Size = New System.Drawing.Size(107, 26)
        Me.txtDelivery3.TabIndex = 69
        '
        'txtTakeout3
        '
        Me.txtTakeout3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTakeout3.Location = New System.Drawing.Point(338, 85)
        Me.txtTakeout3.Name = "txtTakeout3"
        Me.txtTakeout3.Size = New System.Drawing.Size(107, 26)
        Me.txtTakeout3.TabIndex = 68
        '
        'txtDineIn3
        '
        Me.txtDineIn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDineIn3.Location = New System.Drawing.Point(338, 53)
        Me.txtDineIn3.Name = "txtDineIn3"
        Me.txtDineIn3.Size = New System.Drawing.Size(107, 26)
        Me.txtDineIn3.TabIndex = 67
        '
        'txtDriveThru4
        '
        Me.txtDriveThru4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDriveThru4.Location = New System.Drawing.Point(451, 277)
        Me.txtDriveThru4.Name = "txtDriveThru4"
        Me.txtDriveThru4.Size = New System.Drawing.Size(107, 26)
        Me.txtDriveThru4.TabIndex = 82
        '
        'txtToGo4
        '
        Me.txtToGo4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtToGo4.Location = New System.Drawing.Point(451, 245)
        Me.txtToGo4.Name = "txtToGo4"
        Me.txtToGo4.Size = New System.Drawing.Size(107, 26)
        Me.txtToGo4.TabIndex = 81
        '
        'txtForHere4
        '
        Me.txtForHere4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtForHere4.Location = New System.Drawing.Point(451, 213)
        Me.txtForHere4.Name = "txtForHere4"
        Me.txtForHere4.Size = New System.Drawing.Size(107, 26)
        Me.txtForHere4.TabIndex = 80
        '
        'txtBar4
        '
        Me.txtBar4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtBar4.Location = New System.Drawing.Point(451, 181)
        Me.txtBar4.Name = "txtBar4"
        Me.txtBar4.Size = New System.Drawing.Size(107, 26)
        Me.txtBar4.TabIndex = 79
        '
        'txtTable4
        '
        Me.txtTable4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTable4.Location = New System.Drawing.Point(451, 149)
        Me.txtTable4.Name = "txtTable4"
        Me.txtTable4.Size = New System.Drawing.Size(107, 26)
        Me.txtTable4.TabIndex = 78
        '
        'txtDelivery4
        '
        Me.txtDelivery4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDelivery4.Location = New System.Drawing.Point(451, 117)
        Me.txtDelivery4.Name = "txtDelivery4"
        Me.txtDelivery4.Size = New System.Drawing.Size(107, 26)
        Me.txtDelivery4.TabIndex = 77
        '
        'txtTakeout4
        '
        Me.txtTakeout4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTakeout4.Location = New System.Drawing.Point(451, 85)
        Me.txtTakeout4.Name = "txtTakeout4"
        Me.txtTakeout4.Size = New System.Drawing.Size(107, 26)
        Me.txtTakeout4.TabIndex = 76
        '
        'txtDineIn4
        '
        Me.txtDineIn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDineIn4.Location = New System.Drawing.Point(451, 53)
        Me.txtDineIn4.Name = "txtDineIn4"
        Me.txtDineIn4.Size = New System.Drawing.Size(107, 26)
        Me.txtDineIn4.TabIndex = 75
        '
        'txtDriveThru5
        '
        Me.txtDriveThru5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDriveThru5.Location = New System.Drawing.Point(564, 277)
        Me.txtDriveThru5.Name = "txtDriveThru5"
        Me.txtDriveThru5.Size = New System.Drawing.Size(107, 26)
        Me.txtDriveThru5.TabIndex = 90
        '
        'txtToGo5
        '
        Me.txtToGo5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtToGo5.Location = New System.Drawing.Point(564, 245)
        Me.txtToGo5.Name = "txtToGo5"
        Me.txtToGo5.Size = New System.Drawing.Size(107, 26)
        Me.txtToGo5.TabIndex = 89
        '
        'txtForHere5
        '
        Me.txtForHere5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtForHere5.Location = New System.Drawing.Point(564, 213)
        Me.txtForHere5.Name = "txtForHere5"
        Me.txtForHere5.Size = New System.Drawing.Size(107, 26)
        Me.txtForHere5.TabIndex = 88
        '
        'txtBar5
        '
        Me.txtBar5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtBar5.Location = New System.Drawing.Point(564, 181)
        Me.txtBar5.Name = "txtBar5"
        Me.txtBar5.Size = New System.Drawing.Size(107, 26)
        Me.txtBar5.TabIndex = 87
        '
        'txtTable5
        '
        Me.txtTable5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTable5.Location = New System.Drawing.Point(564, 149)
        Me.txtTable5.Name = "txtTable5"
        Me.txtTable5.Size = New System.Drawing.Size(107, 26)
        Me.txtTable5.TabIndex = 86
        '
        'txtDelivery5
        '
        Me.txtDelivery5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDelivery5.Location = New System.Drawing.Point(564, 117)
        Me.txtDelivery5.Name = "txtDelivery5"
        Me.txtDelivery5.Size = New System.Drawing.Size(107, 26)
        Me.txtDelivery5.TabIndex = 85
        '
        'txtTakeout5
        '
        Me.txtTakeout5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTakeout5.Location = New System.Drawing.Point(564, 85)
        Me.txtTakeout5.Name = "txtTakeout5"
        Me.txtTakeout5.Size = New System.Drawing.Size(107, 26)
        Me.txtTakeout5.TabIndex = 84
        '
        'txtDineIn5
        '
        Me.txtDineIn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDineIn5.Location = New System.Drawing.Point(564, 53)
        Me.txtDineIn5.Name = "txtDineIn5"
        Me.txtDineIn5.Size = New System.Drawing.Size(107, 26)
        Me.txtDineIn5.TabIndex = 83
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(-39, 56)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(145, 20)
        Me.Label13.TabIndex = 99
        Me.Label13.Text = "Dine In"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(-39, 88)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(145, 20)
        Me.Label14.TabIndex = 100
        Me.Label14.Text = "Takeout"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(-39, 120)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(145, 20)
        Me.Label15.TabIndex = 101
        Me.Label15.Text = "Delivery"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(-39, 152)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(145, 20)
        Me.Label16.TabIndex = 102
        Me.Label16.Text = "Table"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(-39, 184)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(145, 20)
        Me.Label17.TabIndex = 103
        Me.Label17.Text = "Bar"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(-39, 216)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(145, 20)
        Me.Label18.TabIndex = 104
        Me.Label18.Text = "For Here"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(-39, 248)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(145, 20)
        Me.Label19.TabIndex = 105
        Me.Label19.Text = "To Go"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(-39, 280)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(145, 20)
        Me.Label20.TabIndex = 106
        Me.Label20.Text = "Drive Thru"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkDotMatrix
        '
        Me.chkDotMatrix.AutoSize = True
        Me.chkDotMatrix.BackColor = System.Drawing.Color.White
        Me.chkDotMatrix.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDotMatrix.Location = New System.Drawing.Point(978, 97)
        Me.chkDotMatrix.Name = "chkDotMatrix"
        Me.chkDotMatrix.Size = New System.Drawing.Size(15, 14)
        Me.chkDotMatrix.TabIndex = 108
        Me.chkDotMatrix.UseVisualStyleBackColor = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(861, 94)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(101, 20)
        Me.Label21.TabIndex = 107
        Me.Label21.Text = "Dot Matrix?"
        '
        'cmbMonitor
        '
        Me.cmbMonitor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMonitor.FormattingEnabled = True
        Me.cmbMonitor.Items.AddRange(New Object() {"0", "1"})
        Me.cmbMonitor.Location = New System.Drawing.Point(859, 372)
        Me.cmbMonitor.Name = "cmbMonitor"
        Me.cmbMonitor.Size = New System.Drawing.Size(81, 28)
        Me.cmbMonitor.TabIndex = 118
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(716, 376)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(137, 20)
        Me.Label32.TabIndex = 117
        Me.Label32.Text = "Display Monitor:"
        '
        'cmbDisplay
        '
        Me.cmbDisplay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDisplay.FormattingEnabled = True
        Me.cmbDisplay.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cmbDisplay.Location = New System.Drawing.Point(859, 338)
        Me.cmbDisplay.Name = "cmbDisplay"
        Me.cmbDisplay.Size = New System.Drawing.Size(81, 28)
        Me.cmbDisplay.TabIndex = 116
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(712, 342)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(138, 20)
        Me.Label31.TabIndex = 115
        Me.Label31.Text = "External Display"
        '
        'txtLine1
        '
        Me.txtLine1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtLine1.Location = New System.Drawing.Point(859, 306)
        Me.txtLine1.MaxLength = 20
        Me.txtLine1.Name = "txtLine1"
        Me.txtLine1.Size = New System.Drawing.Size(143, 26)
        Me.txtLine1.TabIndex = 114
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(687, 309)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(160, 20)
        Me.Label30.TabIndex = 113
        Me.Label30.Text = "Pole Display Lines:"
        '
        'txtDisplayName
        '
        Me.txtDisplayName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDisplayName.Location = New System.Drawing.Point(859, 274)
        Me.txtDisplayName.Name = "txtDisplayName"
        Me.txtDisplayName.Size = New System.Drawing.Size(143, 26)
        Me.txtDisplayName.TabIndex = 112
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(687, 277)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(163, 20)
        Me.Label25.TabIndex = 111
        Me.Label25.Text = "Pole Display Name:"
        '
        'cmbPole
        '
        Me.cmbPole.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPole.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPole.FormattingEnabled = True
        Me.cmbPole.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cmbPole.Location = New System.Drawing.Point(859, 240)
        Me.cmbPole.Name = "cmbPole"
        Me.cmbPole.Size = New System.Drawing.Size(81, 28)
        Me.cmbPole.TabIndex = 110
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(741, 243)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(112, 20)
        Me.Label24.TabIndex = 109
        Me.Label24.Text = "Pole Display:"
        '
        'txtScale
        '
        Me.txtScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtScale.Location = New System.Drawing.Point(859, 474)
        Me.txtScale.Name = "txtScale"
        Me.txtScale.Size = New System.Drawing.Size(143, 26)
        Me.txtScale.TabIndex = 122
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(743, 477)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(110, 20)
        Me.Label22.TabIndex = 121
        Me.Label22.Text = "Scale Name:"
        '
        'cmbScale
        '
        Me.cmbScale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbScale.FormattingEnabled = True
        Me.cmbScale.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cmbScale.Location = New System.Drawing.Point(859, 440)
        Me.cmbScale.Name = "cmbScale"
        Me.cmbScale.Size = New System.Drawing.Size(81, 28)
        Me.cmbScale.TabIndex = 120
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(794, 443)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 20)
        Me.Label23.TabIndex = 119
        Me.Label23.Text = "Scale:"
        '
        'txtDriveThru6
        '
        Me.txtDriveThru6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDriveThru6.Location = New System.Drawing.Point(114, 593)
        Me.txtDriveThru6.Name = "txtDriveThru6"
        Me.txtDriveThru6.Size = New System.Drawing.Size(107, 26)
        Me.txtDriveThru6.TabIndex = 133
        '
        'txtToGo6
        '
        Me.txtToGo6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtToGo6.Location = New System.Drawing.Point(114, 561)
        Me.txtToGo6.Name = "txtToGo6"
        Me.txtToGo6.Size = New System.Drawing.Size(107, 26)
        Me.txtToGo6.TabIndex = 132
        '
        'txtForHere6
        '
        Me.txtForHere6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtForHere6.Location = New System.Drawing.Point(114, 529)
        Me.txtForHere6.Name = "txtForHere6"
        Me.txtForHere6.Size = New System.Drawing.Size(107, 26)
        Me.txtForHere6.TabIndex = 131
        '
        'txtBar6
        '
        Me.txtBar6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtBar6.Location = New System.Drawing.Point(114, 497)
        Me.txtBar6.Name = "txtBar6"
        Me.txtBar6.Size = New System.Drawing.Size(107, 26)
        Me.txtBar6.TabIndex = 130
        '
        'txtTable6
        '
        Me.txtTable6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTable6.Location = New System.Drawing.Point(114, 465)
        Me.txtTable6.Name = "txtTable6"
        Me.txtTable6.Size = New System.Drawing.Size(107, 26)
        Me.txtTable6.TabIndex = 129
        '
        'txtDelivery6
        '
        Me.txtDelivery6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDelivery6.Location = New System.Drawing.Point(114, 433)
        Me.txtDelivery6.Name = "txtDelivery6"
        Me.txtDelivery6.Size = New System.Drawing.Size(107, 26)
        Me.txtDelivery6.TabIndex = 128
        '
        'txtTakeout6
        '
        Me.txtTakeout6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTakeout6.Location = New System.Drawing.Point(114, 401)
        Me.txtTakeout6.Name = "txtTakeout6"
        Me.txtTakeout6.Size = New System.Drawing.Size(107, 26)
        Me.txtTakeout6.TabIndex = 127
        '
        'txtDineIn6
        '
        Me.txtDineIn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDineIn6.Location = New System.Drawing.Point(114, 369)
        Me.txtDineIn6.Name = "txtDineIn6"
        Me.txtDineIn6.Size = New System.Drawing.Size(107, 26)
        Me.txtDineIn6.TabIndex = 126
        '
        'chkWin6
        '
        Me.chkWin6.AutoSize = True
        Me.chkWin6.BackColor = System.Drawing.Color.White
        Me.chkWin6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWin6.Location = New System.Drawing.Point(114, 645)
        Me.chkWin6.Name = "chkWin6"
        Me.chkWin6.Size = New System.Drawing.Size(15, 14)
        Me.chkWin6.TabIndex = 125
        Me.chkWin6.UseVisualStyleBackColor = False
        '
        'chkSeat6
        '
        Me.chkSeat6.AutoSize = True
        Me.chkSeat6.BackColor = System.Drawing.Color.White
        Me.chkSeat6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSeat6.Location = New System.Drawing.Point(114, 625)
        Me.chkSeat6.Name = "chkSeat6"
        Me.chkSeat6.Size = New System.Drawing.Size(15, 14)
        Me.chkSeat6.TabIndex = 124
        Me.chkSeat6.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(129, 346)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 20)
        Me.Label8.TabIndex = 123
        Me.Label8.Text = "Printer 6"
        '
        'txtDriveThru7
        '
        Me.txtDriveThru7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDriveThru7.Location = New System.Drawing.Point(225, 593)
        Me.txtDriveThru7.Name = "txtDriveThru7"
        Me.txtDriveThru7.Size = New System.Drawing.Size(107, 26)
        Me.txtDriveThru7.TabIndex = 144
        '
        'txtToGo7
        '
        Me.txtToGo7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtToGo7.Location = New System.Drawing.Point(225, 561)
        Me.txtToGo7.Name = "txtToGo7"
        Me.txtToGo7.Size = New System.Drawing.Size(107, 26)
        Me.txtToGo7.TabIndex = 143
        '
        'txtForHere7
        '
        Me.txtForHere7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtForHere7.Location = New System.Drawing.Point(225, 529)
        Me.txtForHere7.Name = "txtForHere7"
        Me.txtForHere7.Size = New System.Drawing.Size(107, 26)
        Me.txtForHere7.TabIndex = 142
        '
        'txtBar7
        '
        Me.txtBar7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtBar7.Location = New System.Drawing.Point(225, 497)
        Me.txtBar7.Name = "txtBar7"
        Me.txtBar7.Size = New System.Drawing.Size(107, 26)
        Me.txtBar7.TabIndex = 141
        '
        'txtTable7
        '
        Me.txtTable7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTable7.Location = New System.Drawing.Point(225, 465)
        Me.txtTable7.Name = "txtTable7"
        Me.txtTable7.Size = New System.Drawing.Size(107, 26)
        Me.txtTable7.TabIndex = 140
        '
        'txtDelivery7
        '
        Me.txtDelivery7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDelivery7.Location = New System.Drawing.Point(225, 433)
        Me.txtDelivery7.Name = "txtDelivery7"
        Me.txtDelivery7.Size = New System.Drawing.Size(107, 26)
        Me.txtDelivery7.TabIndex = 139
        '
        'txtTakeout7
        '
        Me.txtTakeout7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTakeout7.Location = New System.Drawing.Point(225, 401)
        Me.txtTakeout7.Name = "txtTakeout7"
        Me.txtTakeout7.Size = New System.Drawing.Size(107, 26)
        Me.txtTakeout7.TabIndex = 138
        '
        'txtDineIn7
        '
        Me.txtDineIn7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDineIn7.Location = New System.Drawing.Point(225, 369)
        Me.txtDineIn7.Name = "txtDineIn7"
        Me.txtDineIn7.Size = New System.Drawing.Size(107, 26)
        Me.txtDineIn7.TabIndex = 137
        '
        'chkWin7
        '
        Me.chkWin7.AutoSize = True
        Me.chkWin7.BackColor = System.Drawing.Color.White
        Me.chkWin7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWin7.Location = New System.Drawing.Point(225, 645)
        Me.chkWin7.Name = "chkWin7"
        Me.chkWin7.Size = New System.Drawing.Size(15, 14)
        Me.chkWin7.TabIndex = 136
        Me.chkWin7.UseVisualStyleBackColor = False
        '
        'chkSeat7
        '
        Me.chkSeat7.AutoSize = True
        Me.chkSeat7.BackColor = System.Drawing.Color.White
        Me.chkSeat7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSeat7.Location = New System.Drawing.Point(225, 625)
        Me.chkSeat7.Name = "chkSeat7"
        Me.chkSeat7.Size = New System.Drawing.Size(15, 14)
        Me.chkSeat7.TabIndex = 135
        Me.chkSeat7.UseVisualStyleBackColor = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(240, 346)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(77, 20)
        Me.Label26.TabIndex = 134
        Me.Label26.Text = "Printer 7"
        '
        'txtDriveThru8
        '
        Me.txtDriveThru8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDriveThru8.Location = New System.Drawing.Point(338, 593)
        Me.txtDriveThru8.Name = "txtDriveThru8"
        Me.txtDriveThru8.Size = New System.Drawing.Size(107, 26)
        Me.txtDriveThru8.TabIndex = 155
        '
        'txtToGo8
        '
        Me.txtToGo8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtToGo8.Location = New System.Drawing.Point(338, 561)
        Me.txtToGo8.Name = "txtToGo8"
        Me.txtToGo8.Size = New System.Drawing.Size(107, 26)
        Me.txtToGo8.TabIndex = 154
        '
        'txtForHere8
        '
        Me.txtForHere8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtForHere8.Location = New System.Drawing.Point(338, 529)
        Me.txtForHere8.Name = "txtForHere8"
        Me.txtForHere8.Size = New System.Drawing.Size(107, 26)
        Me.txtForHere8.TabIndex = 153
        '
        'txtBar8
        '
        Me.txtBar8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtBar8.Location = New System.Drawing.Point(338, 497)
        Me.txtBar8.Name = "txtBar8"
        Me.txtBar8.Size = New System.Drawing.Size(107, 26)
        Me.txtBar8.TabIndex = 152
        '
        'txtTable8
        '
        Me.txtTable8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTable8.Location = New System.Drawing.Point(338, 465)
        Me.txtTable8.Name = "txtTable8"
        Me.txtTable8.Size = New System.Drawing.Size(107, 26)
        Me.txtTable8.TabIndex = 151
        '
        'txtDelivery8
        '
        Me.txtDelivery8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDelivery8.Location = New System.Drawing.Point(338, 433)
        Me.txtDelivery8.Name = "txtDelivery8"
        Me.txtDelivery8.Size = New System.Drawing.Size(107, 26)
        Me.txtDelivery8.TabIndex = 150
        '
        'txtTakeout8
        '
        Me.txtTakeout8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTakeout8.Location = New System.Drawing.Point(338, 401)
        Me.txtTakeout8.Name = "txtTakeout8"
        Me.txtTakeout8.Size = New System.Drawing.Size(107, 26)
        Me.txtTakeout8.TabIndex = 149
        '
        'txtDineIn8
        '
        Me.txtDineIn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDineIn8.Location = New System.Drawing.Point(338, 369)
        Me.txtDineIn8.Name = "txtDineIn8"
        Me.txtDineIn8.Size = New System.Drawing.Size(107, 26)
        Me.txtDineIn8.TabIndex = 148
        '
        'chkWin8
        '
        Me.chkWin8.AutoSize = True
        Me.chkWin8.BackColor = System.Drawing.Color.White
        Me.chkWin8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWin8.Location = New System.Drawing.Point(338, 645)
        Me.chkWin8.Name = "chkWin8"
        Me.chkWin8.Size = New System.Drawing.Size(15, 14)
        Me.chkWin8.TabIndex = 147
        Me.chkWin8.UseVisualStyleBackColor = False
        '
        'chkSeat8
        '
        Me.chkSeat8.AutoSize = True
        Me.chkSeat8.BackColor = System.Drawing.Color.White
        Me.chkSeat8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSeat8.Location = New System.Drawing.Point(338, 625)
        Me.chkSeat8.Name = "chkSeat8"
        Me.chkSeat8.Size = New System.Drawing.Size(15, 14)
        Me.chkSeat8.TabIndex = 146
        Me.chkSeat8.UseVisualStyleBackColor = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(353, 346)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(77, 20)
        Me.Label27.TabIndex = 145
        Me.Label27.Text = "Printer 8"
        '
        'txtDriveThru9
        '
        Me.txtDriveThru9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDriveThru9.Location = New System.Drawing.Point(451, 593)
        Me.txtDriveThru9.Name = "txtDriveThru9"
        Me.txtDriveThru9.Size = New System.Drawing.Size(107, 26)
        Me.txtDriveThru9.TabIndex = 166
        '
        'txtToGo9
        '
        Me.txtToGo9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtToGo9.Location = New System.Drawing.Point(451, 561)
        Me.txtToGo9.Name = "txtToGo9"
        Me.txtToGo9.Size = New System.Drawing.Size(107, 26)
        Me.txtToGo9.TabIndex = 165
        '
        'txtForHere9
        '
        Me.txtForHere9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtForHere9.Location = New System.Drawing.Point(451, 529)
        Me.txtForHere9.Name = "txtForHere9"
        Me.txtForHere9.Size = New System.Drawing.Size(107, 26)
        Me.txtForHere9.TabIndex = 164
        '
        'txtBar9
        '
        Me.txtBar9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtBar9.Location = New System.Drawing.Point(451, 497)
        Me.txtBar9.Name = "txtBar9"
        Me.txtBar9.Size = New System.Drawing.Size(107, 26)
        Me.txtBar9.TabIndex = 163
        '
        'txtTable9
        '
        Me.txtTable9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTable9.Location = New System.Drawing.Point(451, 465)
        Me.txtTable9.Name = "txtTable9"
        Me.txtTable9.Size = New System.Drawing.Size(107, 26)
        Me.txtTable9.TabIndex = 162
        '
        'txtDelivery9
        '
        Me.txtDelivery9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDelivery9.Location = New System.Drawing.Point(451, 433)
        Me.txtDelivery9.Name = "txtDelivery9"
        Me.txtDelivery9.Size = New System.Drawing.Size(107, 26)
        Me.txtDelivery9.TabIndex = 161
        '
        'txtTakeout9
        '
        Me.txtTakeout9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTakeout9.Location = New System.Drawing.Point(451, 401)
        Me.txtTakeout9.Name = "txtTakeout9"
        Me.txtTakeout9.Size = New System.Drawing.Size(107, 26)
        Me.txtTakeout9.TabIndex = 160
        '
        'txtDineIn9
        '
        Me.txtDineIn9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDineIn9.Location = New System.Drawing.Point(451, 369)
        Me.txtDineIn9.Name = "txtDineIn9"
        Me.txtDineIn9.Size = New System.Drawing.Size(107, 26)
        Me.txtDineIn9.TabIndex = 159
        '
        'chkWin9
        '
        Me.chkWin9.AutoSize = True
        Me.chkWin9.BackColor = System.Drawing.Color.White
        Me.chkWin9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWin9.Location = New System.Drawing.Point(451, 645)
        Me.chkWin9.Name = "chkWin9"
        Me.chkWin9.Size = New System.Drawing.Size(15, 14)
        Me.chkWin9.TabIndex = 158
        Me.chkWin9.UseVisualStyleBackColor = False
        '
        'chkSeat9
        '
        Me.chkSeat9.AutoSize = True
        Me.chkSeat9.BackColor = System.Drawing.Color.White
        Me.chkSeat9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSeat9.Location = New System.Drawing.Point(451, 625)
        Me.chkSeat9.Name = "chkSeat9"
        Me.chkSeat9.Size = New System.Drawing.Size(15, 14)
        Me.chkSeat9.TabIndex = 157
        Me.chkSeat9.UseVisualStyleBackColor = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(466, 346)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(77, 20)
        Me.Label28.TabIndex = 156
        Me.Label28.Text = "Printer 9"
        '
        'txtDriveThru10
        '
        Me.txtDriveThru10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDriveThru10.Location = New System.Drawing.Point(564, 593)
        Me.txtDriveThru10.Name = "txtDriveThru10"
        Me.txtDriveThru10.Size = New System.Drawing.Size(107, 26)
        Me.txtDriveThru10.TabIndex = 177
        '
        'txtToGo10
        '
        Me.txtToGo10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtToGo10.Location = New System.Drawing.Point(564, 561)
        Me.txtToGo10.Name = "txtToGo10"
        Me.txtToGo10.Size = New System.Drawing.Size(107, 26)
        Me.txtToGo10.TabIndex = 176
        '
        'txtForHere10
        '
        Me.txtForHere10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtForHere10.Location = New System.Drawing.Point(564, 529)
        Me.txtForHere10.Name = "txtForHere10"
        Me.txtForHere10.Size = New System.Drawing.Size(107, 26)
        Me.txtForHere10.TabIndex = 175
        '
        'txtBar10
        '
        Me.txtBar10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtBar10.Location = New System.Drawing.Point(564, 497)
        Me.txtBar10.Name = "txtBar10"
        Me.txtBar10.Size = New System.Drawing.Size(107, 26)
        Me.txtBar10.TabIndex = 174
        '
        'txtTable10
        '
        Me.txtTable10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTable10.Location = New System.Drawing.Point(564, 465)
        Me.txtTable10.Name = "txtTable10"
        Me.txtTable10.Size = New System.Drawing.Size(107, 26)
        Me.txtTable10.TabIndex = 173
        '
        'txtDelivery10
        '
        Me.txtDelivery10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDelivery10.Location = New System.Drawing.Point(564, 433)
        Me.txtDelivery10.Name = "txtDelivery10"
        Me.txtDelivery10.Size = New System.Drawing.Size(107, 26)
        Me.txtDelivery10.TabIndex = 172
        '
        'txtTakeout10
        '
        Me.txtTakeout10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTakeout10.Location = New System.Drawing.Point(564, 401)
        Me.txtTakeout10.Name = "txtTakeout10"
        Me.txtTakeout10.Size = New System.Drawing.Size(107, 26)
        Me.txtTakeout10.TabIndex = 171
        '
        'txtDineIn10
        '
        Me.txtDineIn10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtDineIn10.Location = New System.Drawing.Point(564, 369)
        Me.txtDineIn10.Name = "txtDineIn10"
        Me.txtDineIn10.Size = New System.Drawing.Size(107, 26)
        Me.txtDineIn10.TabIndex = 170
        '
        'chkWin10
        '
        Me.chkWin10.AutoSize = True
        Me.chkWin10.BackColor = System.Drawing.Color.White
        Me.chkWin10.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWin10.Location = New System.Drawing.Point(564, 645)
        Me.chkWin10.Name = "chkWin10"
        Me.chkWin10.Size = New System.Drawing.Size(15, 14)
        Me.chkWin10.TabIndex = 169
        Me.chkWin10.UseVisualStyleBackColor = False
        '
        'chkSeat10
        '
        Me.chkSeat10.AutoSize = True
        Me.chkSeat10.BackColor = System.Drawing.Color.White
        Me.chkSeat10.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSeat10.Location = New System.Drawing.Point(564, 625)
        Me.chkSeat10.Name = "chkSeat10"
        Me.chkSeat10.Size = New System.Drawing.Size(15, 14)
        Me.chkSeat10.TabIndex = 168
        Me.chkSeat10.UseVisualStyleBackColor = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(579, 346)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(87, 20)
        Me.Label29.TabIndex = 167
        Me.Label29.Text = "Printer 10"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(-39, 596)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(145, 20)
        Me.Label33.TabIndex = 187
        Me.Label33.Text = "Drive Thru"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(-39, 564)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(145, 20)
        Me.Label34.TabIndex = 186
        Me.Label34.Text = "To Go"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(-39, 532)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(145, 20)
        Me.Label35.TabIndex = 185
        Me.Label35.Text = "For Here"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(-39, 500)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(145, 20)
        Me.Label36.TabIndex = 184
        Me.Label36.Text = "Bar"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(-39, 468)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(145, 20)
        Me.Label37.TabIndex = 183
        Me.Label37.Text = "Table"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(-39, 436)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(145, 20)
        Me.Label38.TabIndex = 182
        Me.Label38.Text = "Delivery"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(-39, 404)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(145, 20)
        Me.Label39.TabIndex = 181
        Me.Label39.Text = "Takeout"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(-39, 372)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(145, 20)
        Me.Label40.TabIndex = 180
        Me.Label40.Text = "Dine In"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(16, 645)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(90, 20)
        Me.Label41.TabIndex = 179
        Me.Label41.Text = "Windows?"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(49, 625)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(57, 20)
        Me.Label42.TabIndex = 178
        Me.Label42.Text = "Seat?"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(716, 410)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(136, 20)
        Me.Label43.TabIndex = 188
        Me.Label43.Text = "Display Images:"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(859, 404)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(134, 30)
        Me.Button2.TabIndex = 189
        Me.Button2.Text = "Setup"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'frmPrinterSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Yellow
        Me.BackgroundImage = Global.MiraZo.My.Resources.Resources.background_1024x768
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.txtDriveThru10)
        Me.Controls.Add(Me.txtToGo10)
        Me.Controls.Add(Me.txtForHere10)
        Me.Controls.Add(Me.txtBar10)
        Me.Controls.Add(Me.txtTable10)
        Me.Controls.Add(Me.txtDelivery10)
        Me.Controls.Add(Me.txtTakeout10)
        Me.Controls.Add(Me.txtDineIn10)
        Me.Controls.Add(Me.chkWin10)
        Me.Controls.Add(Me.chkSeat10)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.txtDriveThru9)
        Me.Controls.Add(Me.txtToGo9)
        Me.Controls.Add(Me.txtForHere9)
        Me.Controls.Add(Me.txtBar9)
        Me.Controls.Add(Me.txtTable9)
        Me.Controls.Add(Me.txtDelivery9)
        Me.Controls.Add(Me.txtTakeout9)
        Me.Controls.Add(Me.txtDineIn9)
        Me.Controls.Add(Me.chkWin9)
        Me.Controls.Add(Me.chkSeat9)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.txtDriveThru8)
        Me.Controls.Add(Me.txtToGo8)
        Me.Controls.Add(Me.txtForHere8)
        Me.Controls.Add(Me.txtBar8)
        Me.Controls.Add(Me.txtTable8)
        Me.Controls.Add(Me.txtDelivery8)
        Me.Controls.Add(Me.txtTakeout8)
        Me.Controls.Add(Me.txtDineIn8)
        Me.Controls.Add(Me.chkWin8)
        Me.Controls.Add(Me.chkSeat8)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.txtDriveThru7)
        Me.Controls.Add(Me.txtToGo7)
        Me.Controls.Add(Me.txtForHere7)
        Me.Controls.Add(Me.txtBar7)
        Me.Controls.Add(Me.txtTable7)
        Me.Controls.Add(Me.txtDelivery7)
        Me.Controls.Add(Me.txtTakeout7)
        Me.Controls.Add(Me.txtDineIn7)
        Me.Controls.Add(Me.chkWin7)
        Me.Controls.Add(Me.chkSeat7)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.txtDriveThru6)
        Me.Controls.Add(Me.txtToGo6)
        Me.Controls.Add(Me.txtForHere6)
        Me.Controls.Add(Me.txtBar6)
        Me.Controls.Add(Me.txtTable6)
        Me.Controls.Add(Me.txtDelivery6)
        Me.Controls.Add(Me.txtTakeout6)
        Me.Controls.Add(Me.txtDineIn6)
        Me.Controls.Add(Me.chkWin6)
        Me.Controls.Add(Me.chkSeat6)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtScale)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.cmbScale)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.cmbMonitor)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.cmbDisplay)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.txtLine1)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.txtDisplayName)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.cmbPole)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.chkDotMatrix)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtDriveThru5)
        Me.Controls.Add(Me.txtToGo5)
        Me.Controls.Add(Me.txtForHere5)
        Me.Controls.Add(Me.txtBar5)
        Me.Controls.Add(Me.txtTable5)
        Me.Controls.Add(Me.txtDelivery5)
        Me.Controls.Add(Me.txtTakeout5)
        Me.Controls.Add(Me.txtDineIn5)
        Me.Controls.Add(Me.txtDriveThru4)
        Me.Controls.Add(Me.txtToGo4)
        Me.Controls.Add(Me.txtForHere4)
        Me.Controls.Add(Me.txtBar4)
        Me.Controls.Add(Me.txtTable4)
        Me.Controls.Add(Me.txtDelivery4)
        Me.Controls.Add(Me.txtTakeout4)
        Me.Controls.Add(Me.txtDineIn4)
        Me.Controls.Add(Me.txtDriveThru3)
        Me.Controls.Add(Me.txtToGo3)
        Me.Controls.Add(Me.txtForHere3)
        Me.Controls.Add(Me.txtBar3)
        Me.Controls.Add(Me.txtTable3)
        Me.Controls.Add(Me.txtDelivery3)
        Me.Controls.Add(Me.txtTakeout3)
        Me.Controls.Add(Me.txtDineIn3)
        Me.Controls.Add(Me.txtDriveThru2)
        Me.Controls.Add(Me.txtToGo2)
        Me.Controls.Add(Me.txtForHere2)
        Me.Controls.Add(Me.txtBar2)
        Me.Controls.Add(Me.txtTable2)
        Me.Controls.Add(Me.txtDelivery2)
        Me.Controls.Add(Me.txtTakeout2)
        Me.Controls.Add(Me.txtDineIn2)
        Me.Controls.Add(Me.txtDriveThru1)
        Me.Controls.Add(Me.txtToGo1)
        Me.Controls.Add(Me.chkWin5)
        Me.Controls.Add(Me.chkWin4)
        Me.Controls.Add(Me.chkWin3)
        Me.Controls.Add(Me.chkWin2)
        Me.Controls.Add(Me.chkWin1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.chkSeat5)
        Me.Controls.Add(Me.chkSeat4)
        Me.Controls.Add(Me.chkSeat3)
        Me.Controls.Add(Me.chkSeat2)
        Me.Controls.Add(Me.chkSeat1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtDrawer2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtDrawer1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtNumPrinters)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnTill)
        Me.Controls.Add(Me.txtForHere1)
        Me.Controls.Add(Me.txtBar1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtTable1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtDelivery1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtTakeout1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDineIn1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPrinter0)
        Me.Controls.Add(Me.Label1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrinterSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmPrinterSettings"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Yellow
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
