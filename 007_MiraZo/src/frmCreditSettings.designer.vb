<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreditSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreditSettings))
        Me.txtProcessing = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtPath = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtUser = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtProcesser = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtMerchant = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnTill = New System.Windows.Forms.Button
        Me.txtValuMID = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtValuProc = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtPort = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtIP = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtComm = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtGCDatabase = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtGCPassword = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtGCUsername = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtGCServer = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.chkOnlineGC = New System.Windows.Forms.CheckBox
        Me.txtTerm = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.chkOnlineVIP = New System.Windows.Forms.CheckBox
        Me.txtVIPDB = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtVIPPass = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtVIPUser = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtVIPServer = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtVIPLocation = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtProcessing
        '
        Me.txtProcessing.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtProcessing.Location = New System.Drawing.Point(200, 38)
        Me.txtProcessing.Name = "txtProcessing"
        Me.txtProcessing.Size = New System.Drawing.Size(223, 26)
        Me.txtProcessing.TabIndex = 36
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(92, 41)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(102, 20)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "Processing:"
        '
        'txtPath
        '
        Me.txtPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtPath.Location = New System.Drawing.Point(200, 70)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(223, 26)
        Me.txtPath.TabIndex = 38
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(142, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 20)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "Path:"
        '
        'txtUser
        '
        Me.txtUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtUser.Location = New System.Drawing.Point(200, 102)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(223, 26)
        Me.txtUser.TabIndex = 40
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(142, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 20)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "User:"
        '
        'txtProcesser
        '
        Me.txtProcesser.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtProcesser.Location = New System.Drawing.Point(200, 134)
        Me.txtProcesser.Name = "txtProcesser"
        Me.txtProcesser.Size = New System.Drawing.Size(223, 26)
        Me.txtProcesser.TabIndex = 42
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(100, 137)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 20)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "Processer:"
        '
        'txtMerchant
        '
        Me.txtMerchant.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtMerchant.Location = New System.Drawing.Point(200, 166)
        Me.txtMerchant.Name = "txtMerchant"
        Me.txtMerchant.Size = New System.Drawing.Size(223, 26)
        Me.txtMerchant.TabIndex = 44
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(38, 169)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(156, 20)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "Merchant Number:"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_button_red
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(38, 443)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(122, 66)
        Me.Button1.TabIndex = 46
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
        Me.btnTill.Location = New System.Drawing.Point(782, 443)
        Me.btnTill.Name = "btnTill"
        Me.btnTill.Size = New System.Drawing.Size(122, 66)
        Me.btnTill.TabIndex = 45
        Me.btnTill.Text = "Save Settings"
        Me.btnTill.UseVisualStyleBackColor = False
        '
        'txtValuMID
        '
        Me.txtValuMID.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtValuMID.Location = New System.Drawing.Point(200, 417)
        Me.txtValuMID.Name = "txtValuMID"
        Me.txtValuMID.Size = New System.Drawing.Size(223, 26)
        Me.txtValuMID.TabIndex = 50
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(80, 420)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 20)
        Me.Label5.TabIndex = 49
        Me.Label5.Text = "Valutec MID:"
        '
        'txtValuProc
        '
        Me.txtValuProc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtValuProc.Location = New System.Drawing.Point(200, 385)
        Me.txtValuProc.Name = "txtValuProc"
        Me.txtValuProc.Size = New System.Drawing.Size(223, 26)
        Me.txtValuProc.TabIndex = 48
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(34, 388)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 20)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "Valutec Processor:"
        '
        'txtPort
        '
        Me.txtPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtPort.Location = New System.Drawing.Point(200, 262)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(223, 26)
        Me.txtPort.TabIndex = 56
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(145, 265)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 20)
        Me.Label7.TabIndex = 55
        Me.Label7.Text = "Port"
        '
        'txtIP
        '
        Me.txtIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtIP.Location = New System.Drawing.Point(200, 230)
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Size = New System.Drawing.Size(223, 26)
        Me.txtIP.TabIndex = 54
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(156, 233)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 20)
        Me.Label9.TabIndex = 53
        Me.Label9.Text = "IP:"
        '
        'txtComm
        '
        Me.txtComm.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtComm.Location = New System.Drawing.Point(200, 198)
        Me.txtComm.Name = "txtComm"
        Me.txtComm.Size = New System.Drawing.Size(223, 26)
        Me.txtComm.TabIndex = 52
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(70, 201)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(124, 20)
        Me.Label10.TabIndex = 51
        Me.Label10.Text = "CommMethod:"
        '
        'txtGCDatabase
        '
        Me.txtGCDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtGCDatabase.Location = New System.Drawing.Point(633, 163)
        Me.txtGCDatabase.Name = "txtGCDatabase"
        Me.txtGCDatabase.Size = New System.Drawing.Size(223, 26)
        Me.txtGCDatabase.TabIndex = 64
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(503, 169)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(123, 20)
        Me.Label11.TabIndex = 63
        Me.Label11.Text = "GC Database:"
        '
        'txtGCPassword
        '
        Me.txtGCPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtGCPassword.Location = New System.Drawing.Point(633, 131)
        Me.txtGCPassword.Name = "txtGCPassword"
        Me.txtGCPassword.Size = New System.Drawing.Size(223, 26)
        Me.txtGCPassword.TabIndex = 62
        Me.txtGCPassword.UseSystemPasswordChar = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(505, 134)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(122, 20)
        Me.Label12.TabIndex = 61
        Me.Label12.Text = "GC Password:"
        '
        'txtGCUsername
        '
        Me.txtGCUsername.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtGCUsername.Location = New System.Drawing.Point(633, 99)
        Me.txtGCUsername.Name = "txtGCUsername"
        Me.txtGCUsername.Size = New System.Drawing.Size(223, 26)
        Me.txtGCUsername.TabIndex = 60
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(505, 102)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(122, 20)
        Me.Label13.TabIndex = 59
        Me.Label13.Text = "GC Username"
        '
        'txtGCServer
        '
        Me.txtGCServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtGCServer.Location = New System.Drawing.Point(633, 67)
        Me.txtGCServer.Name = "txtGCServer"
        Me.txtGCServer.Size = New System.Drawing.Size(223, 26)
        Me.txtGCServer.TabIndex = 58
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(529, 70)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(97, 20)
        Me.Label14.TabIndex = 57
        Me.Label14.Text = "GC Server:"
        '
        'chkOnlineGC
        '
        Me.chkOnlineGC.AutoSize = True
        Me.chkOnlineGC.BackColor = System.Drawing.Color.White
        Me.chkOnlineGC.Location = New System.Drawing.Point(633, 44)
        Me.chkOnlineGC.Name = "chkOnlineGC"
        Me.chkOnlineGC.Size = New System.Drawing.Size(109, 17)
        Me.chkOnlineGC.TabIndex = 65
        Me.chkOnlineGC.Text = "Hosted Gift Cards"
        Me.chkOnlineGC.UseVisualStyleBackColor = False
        '
        'txtTerm
        '
        Me.txtTerm.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTerm.Location = New System.Drawing.Point(200, 294)
        Me.txtTerm.Name = "txtTerm"
        Me.txtTerm.Size = New System.Drawing.Size(223, 26)
        Me.txtTerm.TabIndex = 67
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(50, 297)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(144, 20)
        Me.Label15.TabIndex = 66
        Me.Label15.Text = "Terminal Number"
        '
        'chkOnlineVIP
        '
        Me.chkOnlineVIP.AutoSize = True
        Me.chkOnlineVIP.BackColor = System.Drawing.Color.White
        Me.chkOnlineVIP.Location = New System.Drawing.Point(633, 216)
        Me.chkOnlineVIP.Name = "chkOnlineVIP"
        Me.chkOnlineVIP.Size = New System.Drawing.Size(118, 17)
        Me.chkOnlineVIP.TabIndex = 76
        Me.chkOnlineVIP.Text = "Hosted VIP/Loyalty"
        Me.chkOnlineVIP.UseVisualStyleBackColor = False
        '
        'txtVIPDB
        '
        Me.txtVIPDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtVIPDB.Location = New System.Drawing.Point(633, 335)
        Me.txtVIPDB.Name = "txtVIPDB"
        Me.txtVIPDB.Size = New System.Drawing.Size(223, 26)
        Me.txtVIPDB.TabIndex = 75
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(501, 338)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(126, 20)
        Me.Label16.TabIndex = 74
        Me.Label16.Text = "VIP Database:"
        '
        'txtVIPPass
        '
        Me.txtVIPPass.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtVIPPass.Location = New System.Drawing.Point(633, 303)
        Me.txtVIPPass.Name = "txtVIPPass"
        Me.txtVIPPass.Size = New System.Drawing.Size(223, 26)
        Me.txtVIPPass.TabIndex = 73
        Me.txtVIPPass.UseSystemPasswordChar = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(501, 306)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(125, 20)
        Me.Label17.TabIndex = 72
        Me.Label17.Text = "VIP Password:"
        '
        'txtVIPUser
        '
        Me.txtVIPUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtVIPUser.Location = New System.Drawing.Point(633, 271)
        Me.txtVIPUser.Name = "txtVIPUser"
        Me.txtVIPUser.Size = New System.Drawing.Size(223, 26)
        Me.txtVIPUser.TabIndex = 71
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(501, 274)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(125, 20)
        Me.Label18.TabIndex = 70
        Me.Label18.Text = "VIP Username"
        '
        'txtVIPServer
        '
        Me.txtVIPServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtVIPServer.Location = New System.Drawing.Point(633, 239)
        Me.txtVIPServer.Name = "txtVIPServer"
        Me.txtVIPServer.Size = New System.Drawing.Size(223, 26)
        Me.txtVIPServer.TabIndex = 69
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(526, 242)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 20)
        Me.Label19.TabIndex = 68
        Me.Label19.Text = "VIP Server:"
        '
        'txtVIPLocation
        '
        Me.txtVIPLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtVIPLocation.Location = New System.Drawing.Point(633, 367)
        Me.txtVIPLocation.Name = "txtVIPLocation"
        Me.txtVIPLocation.Size = New System.Drawing.Size(223, 26)
        Me.txtVIPLocation.TabIndex = 78
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(485, 370)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(141, 20)
        Me.Label20.TabIndex = 77
        Me.Label20.Text = "VIP Location ID:"
        '
        'frmCreditSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Yellow
        Me.BackgroundImage = Global.MiraZo.My.Resources.Resources.password2
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(941, 537)
        Me.Controls.Add(Me.txtVIPLocation)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.chkOnlineVIP)
        Me.Controls.Add(Me.txtVIPDB)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtVIPPass)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtVIPUser)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtVIPServer)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtTerm)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.chkOnlineGC)
        Me.Controls.Add(Me.txtGCDatabase)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtGCPassword)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtGCUsername)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtGCServer)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtPort)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtIP)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtComm)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtValuMID)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtValuProc)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnTill)
        Me.Controls.Add(Me.txtMerchant)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtProcesser)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtUser)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPath)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtProcessing)
        Me.Controls.Add(Me.Label8)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCreditSettings"
        Me.Text = "frmCreditSettings"
        Me.TransparencyKey = System.Drawing.Color.Yellow
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtProcessing As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtProcesser As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMerchant As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnTill As System.Windows.Forms.Button
    Friend WithEvents txtValuMID As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtValuProc As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtIP As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtComm As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtGCDatabase As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtGCPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtGCUsername As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtGCServer As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkOnlineGC As System.Windows.Forms.CheckBox
    Friend WithEvents txtTerm As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkOnlineVIP As System.Windows.Forms.CheckBox
    Friend WithEvents txtVIPDB As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtVIPPass As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtVIPUser As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtVIPServer As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtVIPLocation As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
End Class
