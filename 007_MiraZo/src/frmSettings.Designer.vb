<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbDineIn = New System.Windows.Forms.ComboBox()
        Me.cmbTakeout = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbDelivery = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbBarTabs = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbTable = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnTill = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmbTill = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTimeOut = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbCardLogin = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTerminal = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbBackCat = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbKeyboard = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmbFirstCat = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmbOverride = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmbTableSection = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cmbTillAlways = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmbDualTill = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cmbTraining = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbToGo = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmbForHere = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.chkPCCharge = New System.Windows.Forms.CheckBox()
        Me.chkOnline = New System.Windows.Forms.CheckBox()
        Me.cmbOrderStart = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cmbSignOff = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtLine2 = New System.Windows.Forms.TextBox()
        Me.chkNotify = New System.Windows.Forms.CheckBox()
        Me.chkBackup = New System.Windows.Forms.CheckBox()
        Me.cmbTipLine = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkRunKDS = New System.Windows.Forms.CheckBox()
        Me.cmbKDS = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cmbSeats = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmbKitchenSelect = New System.Windows.Forms.ComboBox()
        Me.cmbDual = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbDualScreen = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.chkRunOCPP = New System.Windows.Forms.CheckBox()
        Me.cmbTabsShow = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(133, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Dine In:"
        '
        'cmbDineIn
        '
        Me.cmbDineIn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDineIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDineIn.FormattingEnabled = True
        Me.cmbDineIn.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cmbDineIn.Location = New System.Drawing.Point(211, 41)
        Me.cmbDineIn.Name = "cmbDineIn"
        Me.cmbDineIn.Size = New System.Drawing.Size(81, 28)
        Me.cmbDineIn.TabIndex = 1
        '
        'cmbTakeout
        '
        Me.cmbTakeout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTakeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTakeout.FormattingEnabled = True
        Me.cmbTakeout.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cmbTakeout.Location = New System.Drawing.Point(211, 75)
        Me.cmbTakeout.Name = "cmbTakeout"
        Me.cmbTakeout.Size = New System.Drawing.Size(81, 28)
        Me.cmbTakeout.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(126, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Takeout:"
        '
        'cmbDelivery
        '
        Me.cmbDelivery.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDelivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDelivery.FormattingEnabled = True
        Me.cmbDelivery.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cmbDelivery.Location = New System.Drawing.Point(211, 109)
        Me.cmbDelivery.Name = "cmbDelivery"
        Me.cmbDelivery.Size = New System.Drawing.Size(81, 28)
        Me.cmbDelivery.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(128, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Delivery:"
        '
        'cmbBarTabs
        '
        Me.cmbBarTabs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBarTabs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBarTabs.FormattingEnabled = True
        Me.cmbBarTabs.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cmbBarTabs.Location = New System.Drawing.Point(211, 143)
        Me.cmbBarTabs.Name = "cmbBarTabs"
        Me.cmbBarTabs.Size = New System.Drawing.Size(81, 28)
        Me.cmbBarTabs.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(119, 146)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Bar Tabs:"
        '
        'cmbTable
        '
        Me.cmbTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTable.FormattingEnabled = True
        Me.cmbTable.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cmbTable.Location = New System.Drawing.Point(211, 177)
        Me.cmbTable.Name = "cmbTable"
        Me.cmbTable.Size = New System.Drawing.Size(81, 28)
        Me.cmbTable.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(83, 180)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(122, 20)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Table Service:"
        '
        'btnTill
        '
        Me.btnTill.BackColor = System.Drawing.Color.DarkGreen
        Me.btnTill.BackgroundImage = CType(resources.GetObject("btnTill.BackgroundImage"), System.Drawing.Image)
        Me.btnTill.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTill.FlatAppearance.BorderSize = 0
        Me.btnTill.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTill.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTill.ForeColor = System.Drawing.Color.White
        Me.btnTill.Location = New System.Drawing.Point(906, 675)
        Me.btnTill.Name = "btnTill"
        Me.btnTill.Size = New System.Drawing.Size(115, 90)
        Me.btnTill.TabIndex = 17
        Me.btnTill.Tag = "btnColorGreen"
        Me.btnTill.Text = "Save Settings"
        Me.btnTill.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.menu_button_red
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(3, 675)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(115, 90)
        Me.Button1.TabIndex = 28
        Me.Button1.Tag = "btnColorRed"
        Me.Button1.Text = "Close"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'cmbTill
        '
        Me.cmbTill.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTill.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTill.FormattingEnabled = True
        Me.cmbTill.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cmbTill.Location = New System.Drawing.Point(211, 272)
        Me.cmbTill.Name = "cmbTill"
        Me.cmbTill.Size = New System.Drawing.Size(81, 28)
        Me.cmbTill.TabIndex = 30
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(169, 275)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 20)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Till:"
        '
        'txtTimeOut
        '
        Me.txtTimeOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTimeOut.Location = New System.Drawing.Point(211, 342)
        Me.txtTimeOut.Name = "txtTimeOut"
        Me.txtTimeOut.Size = New System.Drawing.Size(67, 26)
        Me.txtTimeOut.TabIndex = 36
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(54, 345)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(151, 20)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "Terminal Timeout:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(284, 345)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 20)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "mins"
        '
        'cmbCardLogin
        '
        Me.cmbCardLogin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCardLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCardLogin.FormattingEnabled = True
        Me.cmbCardLogin.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cmbCardLogin.Location = New System.Drawing.Point(211, 374)
        Me.cmbCardLogin.Name = "cmbCardLogin"
        Me.cmbCardLogin.Size = New System.Drawing.Size(81, 28)
        Me.cmbCardLogin.TabIndex = 39
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(104, 377)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(101, 20)
        Me.Label11.TabIndex = 38
        Me.Label11.Text = "Card Login:"
        '
        'txtTerminal
        '
        Me.txtTerminal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTerminal.Location = New System.Drawing.Point(522, 75)
        Me.txtTerminal.Name = "txtTerminal"
        Me.txtTerminal.Size = New System.Drawing.Size(67, 26)
        Me.txtTerminal.TabIndex = 43
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(367, 78)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(149, 20)
        Me.Label13.TabIndex = 42
        Me.Label13.Text = "Terminal Number:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(362, 110)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(154, 20)
        Me.Label14.TabIndex = 44
        Me.Label14.Text = "Kitchen Selection:"
        '
        'cmbBackCat
        '
        Me.cmbBackCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBackCat.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBackCat.FormattingEnabled = True
        Me.cmbBackCat.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cmbBackCat.Location = New System.Drawing.Point(522, 41)
        Me.cmbBackCat.Name = "cmbBackCat"
        Me.cmbBackCat.Size = New System.Drawing.Size(81, 28)
        Me.cmbBackCat.TabIndex = 53
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(357, 44)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(152, 20)
        Me.Label12.TabIndex = 52
        Me.Label12.Text = "Stay on Category:"
        '
        'cmbKeyboard
        '
        Me.cmbKeyboard.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKeyboard.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbKeyboard.FormattingEnabled = True
        Me.cmbKeyboard.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cmbKeyboard.Location = New System.Drawing.Point(522, 243)
        Me.cmbKeyboard.Name = "cmbKeyboard"
        Me.cmbKeyboard.Size = New System.Drawing.Size(81, 28)
        Me.cmbKeyboard.TabIndex = 55
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(342, 246)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(174, 20)
        Me.Label18.TabIndex = 54
        Me.Label18.Text = "OnScreen Keyboard:"
        '
        'cmbFirstCat
        '
        Me.cmbFirstCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFirstCat.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFirstCat.FormattingEnabled = True
        Me.cmbFirstCat.Location = New System.Drawing.Point(211, 408)
        Me.cmbFirstCat.Name = "cmbFirstCat"
        Me.cmbFirstCat.Size = New System.Drawing.Size(186, 28)
        Me.cmbFirstCat.TabIndex = 57
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(78, 411)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(127, 20)
        Me.Label19.TabIndex = 56
        Me.Label19.Text = "First Category:"
        '
        'cmbOverride
        '
        Me.cmbOverride.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOverride.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOverride.FormattingEnabled = True
        Me.cmbOverride.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cmbOverride.Location = New System.Drawing.Point(522, 277)
        Me.cmbOverride.Name = "cmbOverride"
        Me.cmbOverride.Size = New System.Drawing.Size(81, 28)
        Me.cmbOverride.TabIndex = 59
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(318, 280)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(198, 20)
        Me.Label20.TabIndex = 58
        Me.Label20.Text = "PostSend After Submit:"
        '
        'cmbTableSection
        '
        Me.cmbTableSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTableSection.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTableSection.FormattingEnabled = True
        Me.cmbTableSection.Location = New System.Drawing.Point(211, 442)
        Me.cmbTableSection.Name = "cmbTableSection"
        Me.cmbTableSection.Size = New System.Drawing.Size(186, 28)
        Me.cmbTableSection.TabIndex = 61
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(78, 445)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(124, 20)
        Me.Label21.TabIndex = 60
        Me.Label21.Text = "Table Section:"
        '
        'cmbTillAlways
        '
        Me.cmbTillAlways.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTillAlways.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTillAlways.FormattingEnabled = True
        Me.cmbTillAlways.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cmbTillAlways.Location = New System.Drawing.Point(522, 311)
        Me.cmbTillAlways.Name = "cmbTillAlways"
        Me.cmbTillAlways.Size = New System.Drawing.Size(81, 28)
        Me.cmbTillAlways.TabIndex = 63
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(420, 314)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(96, 20)
        Me.Label22.TabIndex = 62
        Me.Label22.Text = "Always Till:"
        '
        'cmbDualTill
        '
        Me.cmbDualTill.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDualTill.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDualTill.FormattingEnabled = True
        Me.cmbDualTill.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cmbDualTill.Location = New System.Drawing.Point(522, 346)
        Me.cmbDualTill.Name = "cmbDualTill"
        Me.cmbDualTill.Size = New System.Drawing.Size(81, 28)
        Me.cmbDualTill.TabIndex = 65
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(438, 349)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(78, 20)
        Me.Label23.TabIndex = 64
        Me.Label23.Text = "Dual Till:"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.cmbTraining)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Location = New System.Drawing.Point(403, 425)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(231, 147)
        Me.GroupBox1.TabIndex = 70
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Training Mode"
        Me.GroupBox1.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.menu_button_red
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(53, 61)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(122, 66)
        Me.Button2.TabIndex = 71
        Me.Button2.Text = "Refresh Training Database"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'cmbTraining
        '
        Me.cmbTraining.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTraining.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTraining.FormattingEnabled = True
        Me.cmbTraining.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cmbTraining.Location = New System.Drawing.Point(144, 19)
        Me.cmbTraining.Name = "cmbTraining"
        Me.cmbTraining.Size = New System.Drawing.Size(81, 28)
        Me.cmbTraining.TabIndex = 72
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(11, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(127, 20)
        Me.Label8.TabIndex = 71
        Me.Label8.Text = "Training Mode:"
        '
        'cmbToGo
        '
        Me.cmbToGo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbToGo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbToGo.FormattingEnabled = True
        Me.cmbToGo.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cmbToGo.Location = New System.Drawing.Point(211, 241)
        Me.cmbToGo.Name = "cmbToGo"
        Me.cmbToGo.Size = New System.Drawing.Size(81, 28)
        Me.cmbToGo.TabIndex = 74
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(142, 246)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(63, 20)
        Me.Label26.TabIndex = 73
        Me.Label26.Text = "To Go:"
        '
        'cmbForHere
        '
        Me.cmbForHere.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbForHere.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbForHere.FormattingEnabled = True
        Me.cmbForHere.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cmbForHere.Location = New System.Drawing.Point(211, 207)
        Me.cmbForHere.Name = "cmbForHere"
        Me.cmbForHere.Size = New System.Drawing.Size(81, 28)
        Me.cmbForHere.TabIndex = 72
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(119, 210)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(85, 20)
        Me.Label27.TabIndex = 71
        Me.Label27.Text = "For Here:"
        '
        'chkPCCharge
        '
        Me.chkPCCharge.AutoSize = True
        Me.chkPCCharge.BackColor = System.Drawing.Color.White
        Me.chkPCCharge.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPCCharge.Location = New System.Drawing.Point(640, 437)
        Me.chkPCCharge.Name = "chkPCCharge"
        Me.chkPCCharge.Size = New System.Drawing.Size(219, 28)
        Me.chkPCCharge.TabIndex = 75
        Me.chkPCCharge.Text = "Check for PCCharge"
        Me.chkPCCharge.UseVisualStyleBackColor = False
        '
        'chkOnline
        '
        Me.chkOnline.AutoSize = True
        Me.chkOnline.BackColor = System.Drawing.Color.White
        Me.chkOnline.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOnline.Location = New System.Drawing.Point(640, 464)
        Me.chkOnline.Name = "chkOnline"
        Me.chkOnline.Size = New System.Drawing.Size(186, 28)
        Me.chkOnline.TabIndex = 76
        Me.chkOnline.Text = "Check for Online"
        Me.chkOnline.UseVisualStyleBackColor = False
        '
        'cmbOrderStart
        '
        Me.cmbOrderStart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrderStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOrderStart.FormattingEnabled = True
        Me.cmbOrderStart.Items.AddRange(New Object() {"None", "For Here", "To Go", "Drive Thru", "Quick Service", "Bar"})
        Me.cmbOrderStart.Location = New System.Drawing.Point(211, 476)
        Me.cmbOrderStart.Name = "cmbOrderStart"
        Me.cmbOrderStart.Size = New System.Drawing.Size(186, 28)
        Me.cmbOrderStart.TabIndex = 78
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(98, 479)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(104, 20)
        Me.Label28.TabIndex = 77
        Me.Label28.Text = "Order Start:"
        '
        'cmbSignOff
        '
        Me.cmbSignOff.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSignOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSignOff.FormattingEnabled = True
        Me.cmbSignOff.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cmbSignOff.Location = New System.Drawing.Point(522, 380)
        Me.cmbSignOff.Name = "cmbSignOff"
        Me.cmbSignOff.Size = New System.Drawing.Size(81, 28)
        Me.cmbSignOff.TabIndex = 80
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(339, 382)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(177, 20)
        Me.Label29.TabIndex = 79
        Me.Label29.Text = "SIgn Off After Order:"
        '
        'txtLine2
        '
        Me.txtLine2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtLine2.Location = New System.Drawing.Point(403, 576)
        Me.txtLine2.MaxLength = 20
        Me.txtLine2.Name = "txtLine2"
        Me.txtLine2.Size = New System.Drawing.Size(186, 26)
        Me.txtLine2.TabIndex = 85
        '
        'chkNotify
        '
        Me.chkNotify.AutoSize = True
        Me.chkNotify.BackColor = System.Drawing.Color.White
        Me.chkNotify.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNotify.Location = New System.Drawing.Point(640, 493)
        Me.chkNotify.Name = "chkNotify"
        Me.chkNotify.Size = New System.Drawing.Size(294, 28)
        Me.chkNotify.TabIndex = 90
        Me.chkNotify.Text = "Check for Notification Server"
        Me.chkNotify.UseVisualStyleBackColor = False
        '
        'chkBackup
        '
        Me.chkBackup.AutoSize = True
        Me.chkBackup.BackColor = System.Drawing.Color.White
        Me.chkBackup.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBackup.Location = New System.Drawing.Point(640, 518)
        Me.chkBackup.Name = "chkBackup"
        Me.chkBackup.Size = New System.Drawing.Size(260, 28)
        Me.chkBackup.TabIndex = 91
        Me.chkBackup.Text = "Check for Backup Server"
        Me.chkBackup.UseVisualStyleBackColor = False
        '
        'cmbTipLine
        '
        Me.cmbTipLine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipLine.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipLine.FormattingEnabled = True
        Me.cmbTipLine.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cmbTipLine.Location = New System.Drawing.Point(211, 306)
        Me.cmbTipLine.Name = "cmbTipLine"
        Me.cmbTipLine.Size = New System.Drawing.Size(81, 28)
        Me.cmbTipLine.TabIndex = 93
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(128, 309)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 20)
        Me.Label7.TabIndex = 92
        Me.Label7.Text = "Tip Line:"
        '
        'chkRunKDS
        '
        Me.chkRunKDS.AutoSize = True
        Me.chkRunKDS.BackColor = System.Drawing.Color.White
        Me.chkRunKDS.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRunKDS.Location = New System.Drawing.Point(640, 542)
        Me.chkRunKDS.Name = "chkRunKDS"
        Me.chkRunKDS.Size = New System.Drawing.Size(164, 28)
        Me.chkRunKDS.TabIndex = 94
        Me.chkRunKDS.Text = "Check for KDS"
        Me.chkRunKDS.UseVisualStyleBackColor = False
        '
        'cmbKDS
        '
        Me.cmbKDS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKDS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbKDS.FormattingEnabled = True
        Me.cmbKDS.Items.AddRange(New Object() {"Off", "On"})
        Me.cmbKDS.Location = New System.Drawing.Point(211, 676)
        Me.cmbKDS.Name = "cmbKDS"
        Me.cmbKDS.Size = New System.Drawing.Size(81, 28)
        Me.cmbKDS.TabIndex = 96
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(160, 679)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(45, 20)
        Me.Label33.TabIndex = 95
        Me.Label33.Text = "KDS"
        '
        'cmbSeats
        '
        Me.cmbSeats.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeats.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSeats.FormattingEnabled = True
        Me.cmbSeats.Items.AddRange(New Object() {"Seat", "Ticket"})
        Me.cmbSeats.Location = New System.Drawing.Point(211, 510)
        Me.cmbSeats.Name = "cmbSeats"
        Me.cmbSeats.Size = New System.Drawing.Size(139, 28)
        Me.cmbSeats.TabIndex = 98
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(98, 513)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(104, 20)
        Me.Label24.TabIndex = 97
        Me.Label24.Text = "Order Style:"
        '
        'cmbKitchenSelect
        '
        Me.cmbKitchenSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKitchenSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbKitchenSelect.FormattingEnabled = True
        Me.cmbKitchenSelect.Items.AddRange(New Object() {"BASIC", "ADVANCED", "OFF"})
        Me.cmbKitchenSelect.Location = New System.Drawing.Point(522, 107)
        Me.cmbKitchenSelect.Name = "cmbKitchenSelect"
        Me.cmbKitchenSelect.Size = New System.Drawing.Size(112, 28)
        Me.cmbKitchenSelect.TabIndex = 99
        '
        'cmbDual
        '
        Me.cmbDual.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDual.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDual.FormattingEnabled = True
        Me.cmbDual.Items.AddRange(New Object() {"Off", "On"})
        Me.cmbDual.Location = New System.Drawing.Point(211, 544)
        Me.cmbDual.Name = "cmbDual"
        Me.cmbDual.Size = New System.Drawing.Size(81, 28)
        Me.cmbDual.TabIndex = 101
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(64, 547)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(138, 20)
        Me.Label25.TabIndex = 100
        Me.Label25.Text = "Dual Drive Thru:"
        '
        'cmbDualScreen
        '
        Me.cmbDualScreen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDualScreen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDualScreen.FormattingEnabled = True
        Me.cmbDualScreen.Items.AddRange(New Object() {"Off", "On"})
        Me.cmbDualScreen.Location = New System.Drawing.Point(211, 578)
        Me.cmbDualScreen.Name = "cmbDualScreen"
        Me.cmbDualScreen.Size = New System.Drawing.Size(81, 28)
        Me.cmbDualScreen.TabIndex = 103
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(88, 579)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(114, 20)
        Me.Label30.TabIndex = 102
        Me.Label30.Text = "Multi Screen:"
        '
        'chkRunOCPP
        '
        Me.chkRunOCPP.AutoSize = True
        Me.chkRunOCPP.BackColor = System.Drawing.Color.White
        Me.chkRunOCPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRunOCPP.Location = New System.Drawing.Point(640, 568)
        Me.chkRunOCPP.Name = "chkRunOCPP"
        Me.chkRunOCPP.Size = New System.Drawing.Size(180, 28)
        Me.chkRunOCPP.TabIndex = 104
        Me.chkRunOCPP.Text = "Check for OCPP"
        Me.chkRunOCPP.UseVisualStyleBackColor = False
        '
        'cmbTabsShow
        '
        Me.cmbTabsShow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTabsShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTabsShow.FormattingEnabled = True
        Me.cmbTabsShow.Items.AddRange(New Object() {"All Tabs", "Terminal Tabs"})
        Me.cmbTabsShow.Location = New System.Drawing.Point(211, 612)
        Me.cmbTabsShow.Name = "cmbTabsShow"
        Me.cmbTabsShow.Size = New System.Drawing.Size(81, 28)
        Me.cmbTabsShow.TabIndex = 106
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(103, 615)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(102, 20)
        Me.Label31.TabIndex = 105
        Me.Label31.Text = "Show Tabs:"
        '
        'frmSettings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Yellow
        Me.BackgroundImage = My.Resources.Resources.password2
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.cmbTabsShow)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.chkRunOCPP)
        Me.Controls.Add(Me.cmbDualScreen)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.cmbDual)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.cmbKitchenSelect)
        Me.Controls.Add(Me.cmbSeats)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.cmbKDS)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.chkRunKDS)
        Me.Controls.Add(Me.cmbTipLine)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.chkBackup)
        Me.Controls.Add(Me.chkNotify)
        Me.Controls.Add(Me.txtLine2)
        Me.Controls.Add(Me.cmbSignOff)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.cmbOrderStart)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.chkOnline)
        Me.Controls.Add(Me.chkPCCharge)
        Me.Controls.Add(Me.cmbToGo)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.cmbForHere)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmbDualTill)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.cmbTillAlways)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.cmbTableSection)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.cmbOverride)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.cmbFirstCat)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.cmbKeyboard)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.cmbBackCat)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtTerminal)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.cmbCardLogin)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtTimeOut)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmbTill)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnTill)
        Me.Controls.Add(Me.cmbTable)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbBarTabs)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbDelivery)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbTakeout)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbDineIn)
        Me.Controls.Add(Me.Label1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmSettings"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Yellow
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbDineIn As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTakeout As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbDelivery As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbBarTabs As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbTable As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnTill As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmbTill As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTimeOut As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbCardLogin As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtTerminal As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbBackCat As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbKeyboard As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmbFirstCat As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmbOverride As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmbTableSection As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cmbTillAlways As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbDualTill As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cmbTraining As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbToGo As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cmbForHere As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents chkPCCharge As System.Windows.Forms.CheckBox
    Friend WithEvents chkOnline As System.Windows.Forms.CheckBox
    Friend WithEvents cmbOrderStart As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cmbSignOff As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtLine2 As System.Windows.Forms.TextBox
    Friend WithEvents chkNotify As System.Windows.Forms.CheckBox
    Friend WithEvents chkBackup As System.Windows.Forms.CheckBox
    Friend WithEvents cmbTipLine As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbKDS As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents chkRunKDS As System.Windows.Forms.CheckBox
    Friend WithEvents cmbSeats As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmbKitchenSelect As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDualScreen As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents cmbDual As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents chkRunOCPP As System.Windows.Forms.CheckBox
    Friend WithEvents cmbTabsShow As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
End Class
