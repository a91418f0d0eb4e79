<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlLogin = New System.Windows.Forms.Panel()
        Me.pnlClock = New System.Windows.Forms.Panel()
        Me.txtInput = New System.Windows.Forms.TextBox()
        Me.txtCard = New System.Windows.Forms.TextBox()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.btnBackspace = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.btnNumPadClear = New System.Windows.Forms.Button()
        Me.btnSubmit = New System.Windows.Forms.Button()
        Me.btnTimeClock = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.btnRestart = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnLogin = New System.Windows.Forms.Button()
        Me.lblClock = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblRestInfo = New System.Windows.Forms.Label()
        Me.lblTermNum = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tmrSettings = New System.Windows.Forms.Timer(Me.components)
        Me.tmrClock = New System.Windows.Forms.Timer(Me.components)
        Me.tmrFocus = New System.Windows.Forms.Timer(Me.components)
        Me.tmrPrintError = New System.Windows.Forms.Timer(Me.components)
        Me.tmrPrintServer = New System.Windows.Forms.Timer(Me.components)
        Me.tmrPrintLocked = New System.Windows.Forms.Timer(Me.components)
        Me.tmrDemo = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSchedOrders = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAllSched = New System.Windows.Forms.Timer(Me.components)
        Me.tmrPrintLockedRestart = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAutoClockOut = New System.Windows.Forms.Timer(Me.components)
        Me.tmrFireKitchen = New System.Windows.Forms.Timer(Me.components)
        Me.tmrLoader = New System.Windows.Forms.Timer(Me.components)
        Me.tmrOnlineOrders = New System.Windows.Forms.Timer(Me.components)
        Me.tmrNotificationServer = New System.Windows.Forms.Timer(Me.components)
        Me.tmrConnection = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBackup = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSG = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSGPunch = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSGPunchRetry = New System.Windows.Forms.Timer(Me.components)
        Me.bgwOnlineOrders = New System.ComponentModel.BackgroundWorker()
        Me.bgwNotificationServer = New System.ComponentModel.BackgroundWorker()
        Me.bgwBackup = New System.ComponentModel.BackgroundWorker()
        Me.bgwSG = New System.ComponentModel.BackgroundWorker()
        Me.bgwSGPunch = New System.ComponentModel.BackgroundWorker()
        Me.bgwSGPunchRetry = New System.ComponentModel.BackgroundWorker()
        Me.pnlLogin.SuspendLayout()
        Me.pnlClock.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlLogin
        '
        Me.pnlLogin.BackColor = System.Drawing.Color.Transparent
        Me.pnlLogin.Controls.Add(Me.txtInput)
        Me.pnlLogin.Controls.Add(Me.Button19)
        Me.pnlLogin.Controls.Add(Me.Button20)
        Me.pnlLogin.Controls.Add(Me.Button21)
        Me.pnlLogin.Controls.Add(Me.Button16)
        Me.pnlLogin.Controls.Add(Me.Button17)
        Me.pnlLogin.Controls.Add(Me.Button18)
        Me.pnlLogin.Controls.Add(Me.Button13)
        Me.pnlLogin.Controls.Add(Me.Button14)
        Me.pnlLogin.Controls.Add(Me.Button15)
        Me.pnlLogin.Controls.Add(Me.btnBackspace)
        Me.pnlLogin.Controls.Add(Me.Button23)
        Me.pnlLogin.Controls.Add(Me.btnNumPadClear)
        Me.pnlLogin.Controls.Add(Me.btnSubmit)
        Me.pnlLogin.Location = New System.Drawing.Point(332, 200)
        Me.pnlLogin.Name = "pnlLogin"
        Me.pnlLogin.Size = New System.Drawing.Size(360, 328)
        Me.pnlLogin.TabIndex = 0
        '
        'txtInput
        '
        Me.txtInput.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInput.Location = New System.Drawing.Point(0, 0)
        Me.txtInput.Name = "txtInput"
        Me.txtInput.Size = New System.Drawing.Size(359, 31)
        Me.txtInput.TabIndex = 0
        Me.txtInput.UseSystemPasswordChar = True
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button19.FlatAppearance.BorderSize = 0
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button19.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.ForeColor = System.Drawing.Color.Black
        Me.Button19.Location = New System.Drawing.Point(0, 38)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(70, 70)
        Me.Button19.TabIndex = 1
        Me.Button19.Tag = "NUMPAD"
        Me.Button19.Text = "7"
        Me.Button19.UseVisualStyleBackColor = False
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button20.FlatAppearance.BorderSize = 0
        Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button20.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.ForeColor = System.Drawing.Color.Black
        Me.Button20.Location = New System.Drawing.Point(73, 38)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(70, 70)
        Me.Button20.TabIndex = 2
        Me.Button20.Tag = "NUMPAD"
        Me.Button20.Text = "8"
        Me.Button20.UseVisualStyleBackColor = False
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button21.FlatAppearance.BorderSize = 0
        Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button21.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.ForeColor = System.Drawing.Color.Black
        Me.Button21.Location = New System.Drawing.Point(146, 38)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(70, 70)
        Me.Button21.TabIndex = 3
        Me.Button21.Tag = "NUMPAD"
        Me.Button21.Text = "9"
        Me.Button21.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button16.FlatAppearance.BorderSize = 0
        Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button16.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.ForeColor = System.Drawing.Color.Black
        Me.Button16.Location = New System.Drawing.Point(0, 111)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(70, 70)
        Me.Button16.TabIndex = 4
        Me.Button16.Tag = "NUMPAD"
        Me.Button16.Text = "4"
        Me.Button16.UseVisualStyleBackColor = False
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button17.FlatAppearance.BorderSize = 0
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.ForeColor = System.Drawing.Color.Black
        Me.Button17.Location = New System.Drawing.Point(73, 111)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(70, 70)
        Me.Button17.TabIndex = 5
        Me.Button17.Tag = "NUMPAD"
        Me.Button17.Text = "5"
        Me.Button17.UseVisualStyleBackColor = False
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button18.FlatAppearance.BorderSize = 0
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.ForeColor = System.Drawing.Color.Black
        Me.Button18.Location = New System.Drawing.Point(146, 111)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(70, 70)
        Me.Button18.TabIndex = 6
        Me.Button18.Tag = "NUMPAD"
        Me.Button18.Text = "6"
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button13.FlatAppearance.BorderSize = 0
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.ForeColor = System.Drawing.Color.Black
        Me.Button13.Location = New System.Drawing.Point(0, 184)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(70, 70)
        Me.Button13.TabIndex = 7
        Me.Button13.Tag = "NUMPAD"
        Me.Button13.Text = "1"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button14.FlatAppearance.BorderSize = 0
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.ForeColor = System.Drawing.Color.Black
        Me.Button14.Location = New System.Drawing.Point(73, 184)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(70, 70)
        Me.Button14.TabIndex = 8
        Me.Button14.Tag = "NUMPAD"
        Me.Button14.Text = "2"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button15.FlatAppearance.BorderSize = 0
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.ForeColor = System.Drawing.Color.Black
        Me.Button15.Location = New System.Drawing.Point(146, 184)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(70, 70)
        Me.Button15.TabIndex = 9
        Me.Button15.Tag = "NUMPAD"
        Me.Button15.Text = "3"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'btnBackspace
        '
        Me.btnBackspace.BackgroundImage = My.Resources.Resources.red_small1
        Me.btnBackspace.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBackspace.FlatAppearance.BorderSize = 0
        Me.btnBackspace.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBackspace.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBackspace.ForeColor = System.Drawing.Color.Black
        Me.btnBackspace.Location = New System.Drawing.Point(0, 257)
        Me.btnBackspace.Name = "btnBackspace"
        Me.btnBackspace.Size = New System.Drawing.Size(70, 70)
        Me.btnBackspace.TabIndex = 10
        Me.btnBackspace.Tag = "NUMPADCLEAR"
        Me.btnBackspace.Text = "<"
        Me.btnBackspace.UseVisualStyleBackColor = False
        '
        'Button23
        '
        Me.Button23.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button23.FlatAppearance.BorderSize = 0
        Me.Button23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button23.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.ForeColor = System.Drawing.Color.Black
        Me.Button23.Location = New System.Drawing.Point(73, 257)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(70, 70)
        Me.Button23.TabIndex = 11
        Me.Button23.Tag = "NUMPAD"
        Me.Button23.Text = "0"
        Me.Button23.UseVisualStyleBackColor = False
        '
        'btnNumPadClear
        '
        Me.btnNumPadClear.BackColor = System.Drawing.Color.DarkRed
        Me.btnNumPadClear.FlatAppearance.BorderSize = 0
        Me.btnNumPadClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNumPadClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNumPadClear.ForeColor = System.Drawing.Color.Black
        Me.btnNumPadClear.Location = New System.Drawing.Point(146, 257)
        Me.btnNumPadClear.Name = "btnNumPadClear"
        Me.btnNumPadClear.Size = New System.Drawing.Size(70, 70)
        Me.btnNumPadClear.TabIndex = 12
        Me.btnNumPadClear.Tag = "NUMPADCLEAR"
        Me.btnNumPadClear.Text = "Clear"
        Me.btnNumPadClear.UseVisualStyleBackColor = False
        '
        'btnSubmit
        '
        Me.btnSubmit.BackColor = System.Drawing.Color.Transparent
        Me.btnSubmit.BackgroundImage = My.Resources.Resources.login_keypad_login
        Me.btnSubmit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSubmit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSubmit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSubmit.ForeColor = System.Drawing.Color.White
        Me.btnSubmit.Location = New System.Drawing.Point(219, 38)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(140, 289)
        Me.btnSubmit.TabIndex = 13
        Me.btnSubmit.UseVisualStyleBackColor = False
        '
        'txtCard
        '
        Me.txtCard.Location = New System.Drawing.Point(-200, -200)
        Me.txtCard.Name = "txtCard"
        Me.txtCard.Size = New System.Drawing.Size(100, 20)
        Me.txtCard.TabIndex = 30
        '
        'btnTimeClock
        '
        Me.btnTimeClock.FlatAppearance.BorderSize = 0
        Me.btnTimeClock.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTimeClock.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTimeClock.ForeColor = System.Drawing.Color.White
        Me.btnTimeClock.Location = New System.Drawing.Point(12, 666)
        Me.btnTimeClock.Name = "btnTimeClock"
        Me.btnTimeClock.Size = New System.Drawing.Size(150, 90)
        Me.btnTimeClock.TabIndex = 20
        Me.btnTimeClock.Tag = "btnColorBlue"
        Me.btnTimeClock.Text = "Time Clock"
        Me.btnTimeClock.UseVisualStyleBackColor = False
        '
        'Button29
        '
        Me.Button29.FlatAppearance.BorderSize = 0
        Me.Button29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button29.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button29.ForeColor = System.Drawing.Color.White
        Me.Button29.Location = New System.Drawing.Point(174, 666)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(150, 90)
        Me.Button29.TabIndex = 21
        Me.Button29.Tag = "btnColorGray"
        Me.Button29.Text = "Settings"
        Me.Button29.UseVisualStyleBackColor = False
        '
        'Button30
        '
        Me.Button30.FlatAppearance.BorderSize = 0
        Me.Button30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button30.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button30.ForeColor = System.Drawing.Color.White
        Me.Button30.Location = New System.Drawing.Point(336, 666)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(150, 90)
        Me.Button30.TabIndex = 22
        Me.Button30.Tag = "btnColorGray"
        Me.Button30.Text = "Printers"
        Me.Button30.UseVisualStyleBackColor = False
        '
        'Button31
        '
        Me.Button31.FlatAppearance.BorderSize = 0
        Me.Button31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button31.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button31.ForeColor = System.Drawing.Color.White
        Me.Button31.Location = New System.Drawing.Point(498, 666)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(150, 90)
        Me.Button31.TabIndex = 23
        Me.Button31.Tag = "btnColorGray"
        Me.Button31.Text = "Connection"
        Me.Button31.UseVisualStyleBackColor = False
        '
        'btnRestart
        '
        Me.btnRestart.FlatAppearance.BorderSize = 0
        Me.btnRestart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRestart.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRestart.ForeColor = System.Drawing.Color.White
        Me.btnRestart.Location = New System.Drawing.Point(700, 666)
        Me.btnRestart.Name = "btnRestart"
        Me.btnRestart.Size = New System.Drawing.Size(150, 90)
        Me.btnRestart.TabIndex = 24
        Me.btnRestart.Tag = "btnColorOrange"
        Me.btnRestart.Text = "Restart"
        Me.btnRestart.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.FlatAppearance.BorderSize = 0
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(862, 666)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(150, 90)
        Me.btnExit.TabIndex = 25
        Me.btnExit.Tag = "btnColorRed"
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnLogin
        '
        Me.btnLogin.FlatAppearance.BorderSize = 0
        Me.btnLogin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLogin.ForeColor = System.Drawing.Color.White
        Me.btnLogin.Location = New System.Drawing.Point(332, 560)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(360, 80)
        Me.btnLogin.TabIndex = 26
        Me.btnLogin.Tag = "btnColorGreen"
        Me.btnLogin.Text = "Login"
        Me.btnLogin.UseVisualStyleBackColor = False
        '
        'pnlClock
        '
        Me.pnlClock.BackColor = System.Drawing.Color.Transparent
        Me.pnlClock.Controls.Add(Me.lblClock)
        Me.pnlClock.Controls.Add(Me.lblDate)
        Me.pnlClock.Location = New System.Drawing.Point(12, 12)
        Me.pnlClock.Name = "pnlClock"
        Me.pnlClock.Size = New System.Drawing.Size(400, 150)
        Me.pnlClock.TabIndex = 40
        '
        'lblClock
        '
        Me.lblClock.BackColor = System.Drawing.Color.Transparent
        Me.lblClock.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClock.ForeColor = System.Drawing.Color.White
        Me.lblClock.Location = New System.Drawing.Point(0, 0)
        Me.lblClock.Name = "lblClock"
        Me.lblClock.Size = New System.Drawing.Size(400, 100)
        Me.lblClock.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDate
        '
        Me.lblDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.ForeColor = System.Drawing.Color.White
        Me.lblDate.Location = New System.Drawing.Point(0, 100)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(400, 50)
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRestInfo
        '
        Me.lblRestInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblRestInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRestInfo.ForeColor = System.Drawing.Color.White
        Me.lblRestInfo.Location = New System.Drawing.Point(612, 12)
        Me.lblRestInfo.Name = "lblRestInfo"
        Me.lblRestInfo.Size = New System.Drawing.Size(400, 150)
        Me.lblRestInfo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTermNum
        '
        Me.lblTermNum.BackColor = System.Drawing.Color.Transparent
        Me.lblTermNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTermNum.ForeColor = System.Drawing.Color.White
        Me.lblTermNum.Location = New System.Drawing.Point(12, 620)
        Me.lblTermNum.Name = "lblTermNum"
        Me.lblTermNum.Size = New System.Drawing.Size(300, 30)
        Me.lblTermNum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Location = New System.Drawing.Point(412, 40)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 140)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabStop = False
        '
        'tmrSettings
        '
        Me.tmrSettings.Enabled = True
        Me.tmrSettings.Interval = 1000
        '
        'tmrClock
        '
        Me.tmrClock.Enabled = True
        Me.tmrClock.Interval = 1000
        '
        'tmrFocus
        '
        Me.tmrFocus.Enabled = True
        Me.tmrFocus.Interval = 2000
        '
        'tmrPrintError
        '
        Me.tmrPrintError.Interval = 5000
        '
        'tmrPrintServer
        '
        Me.tmrPrintServer.Enabled = True
        Me.tmrPrintServer.Interval = 10000
        '
        'tmrPrintLocked
        '
        Me.tmrPrintLocked.Enabled = True
        Me.tmrPrintLocked.Interval = 60000
        '
        'tmrDemo
        '
        Me.tmrDemo.Interval = 3000
        '
        'tmrSchedOrders
        '
        Me.tmrSchedOrders.Enabled = True
        Me.tmrSchedOrders.Interval = 60000
        '
        'tmrAllSched
        '
        Me.tmrAllSched.Enabled = True
        Me.tmrAllSched.Interval = 60000
        '
        'tmrPrintLockedRestart
        '
        Me.tmrPrintLockedRestart.Interval = 60000
        '
        'tmrAutoClockOut
        '
        Me.tmrAutoClockOut.Enabled = True
        Me.tmrAutoClockOut.Interval = 60000
        '
        'tmrFireKitchen
        '
        Me.tmrFireKitchen.Enabled = True
        Me.tmrFireKitchen.Interval = 10000
        '
        'tmrLoader
        '
        Me.tmrLoader.Interval = 1000
        '
        'tmrOnlineOrders
        '
        Me.tmrOnlineOrders.Enabled = True
        Me.tmrOnlineOrders.Interval = 30000
        '
        'tmrNotificationServer
        '
        Me.tmrNotificationServer.Enabled = True
        Me.tmrNotificationServer.Interval = 60000
        '
        'tmrConnection
        '
        Me.tmrConnection.Enabled = True
        Me.tmrConnection.Interval = 10000
        '
        'tmrBackup
        '
        Me.tmrBackup.Interval = 1000
        '
        'tmrSG
        '
        Me.tmrSG.Enabled = True
        Me.tmrSG.Interval = 3600000
        '
        'tmrSGPunch
        '
        Me.tmrSGPunch.Enabled = True
        Me.tmrSGPunch.Interval = 60000
        '
        'tmrSGPunchRetry
        '
        Me.tmrSGPunchRetry.Enabled = True
        Me.tmrSGPunchRetry.Interval = 300000
        '
        'frmLogin
        '
        Me.AcceptButton = Me.btnSubmit
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImage = My.Resources.Resources.background
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlClock)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblRestInfo)
        Me.Controls.Add(Me.pnlLogin)
        Me.Controls.Add(Me.txtCard)
        Me.Controls.Add(Me.btnTimeClock)
        Me.Controls.Add(Me.Button29)
        Me.Controls.Add(Me.Button30)
        Me.Controls.Add(Me.Button31)
        Me.Controls.Add(Me.btnRestart)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnLogin)
        Me.Controls.Add(Me.lblTermNum)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        Me.pnlLogin.ResumeLayout(False)
        Me.pnlLogin.PerformLayout()
        Me.pnlClock.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlLogin As System.Windows.Forms.Panel
    Friend WithEvents btnTimeClock As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents tmrSettings As System.Windows.Forms.Timer
    Friend WithEvents lblClock As System.Windows.Forms.Label
    Friend WithEvents tmrClock As System.Windows.Forms.Timer
    Friend WithEvents tmrFocus As System.Windows.Forms.Timer
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents tmrPrintError As System.Windows.Forms.Timer
    Friend WithEvents tmrPrintServer As System.Windows.Forms.Timer
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents tmrPrintLocked As System.Windows.Forms.Timer
    Friend WithEvents tmrDemo As System.Windows.Forms.Timer
    Friend WithEvents tmrSchedOrders As System.Windows.Forms.Timer
    Friend WithEvents tmrAllSched As System.Windows.Forms.Timer
    Friend WithEvents tmrPrintLockedRestart As System.Windows.Forms.Timer
    Friend WithEvents btnRestart As System.Windows.Forms.Button
    Friend WithEvents tmrAutoClockOut As System.Windows.Forms.Timer
    Friend WithEvents tmrFireKitchen As System.Windows.Forms.Timer
    Friend WithEvents tmrLoader As System.Windows.Forms.Timer
    Friend WithEvents bgwOnlineOrders As System.ComponentModel.BackgroundWorker
    Friend WithEvents tmrOnlineOrders As System.Windows.Forms.Timer
    Friend WithEvents bgwNotificationServer As System.ComponentModel.BackgroundWorker
    Friend WithEvents tmrNotificationServer As System.Windows.Forms.Timer
    Friend WithEvents lblTermNum As System.Windows.Forms.Label
    Friend WithEvents tmrConnection As System.Windows.Forms.Timer
    Friend WithEvents tmrBackup As System.Windows.Forms.Timer
    Friend WithEvents bgwBackup As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgwSG As System.ComponentModel.BackgroundWorker
    Friend WithEvents tmrSG As System.Windows.Forms.Timer
    Friend WithEvents tmrSGPunch As System.Windows.Forms.Timer
    Friend WithEvents bgwSGPunch As System.ComponentModel.BackgroundWorker
    Friend WithEvents tmrSGPunchRetry As System.Windows.Forms.Timer
    Friend WithEvents bgwSGPunchRetry As System.ComponentModel.BackgroundWorker
    Friend WithEvents txtInput As System.Windows.Forms.TextBox
    Friend WithEvents txtCard As System.Windows.Forms.TextBox
    Friend WithEvents btnBackspace As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents btnNumPadClear As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents pnlClock As System.Windows.Forms.Panel
    Friend WithEvents btnSubmit As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblRestInfo As System.Windows.Forms.Label
End Class
