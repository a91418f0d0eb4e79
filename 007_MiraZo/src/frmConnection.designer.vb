<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConnection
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConnection))
        Me.Label94 = New System.Windows.Forms.Label()
        Me.pnlAdvanced = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTerminalAdvanced = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDatabase = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtServer = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.pnlSetup = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTerminal = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbDatabase = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbServer = New System.Windows.Forms.ComboBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.btnAdvanced = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.bgwServerList = New System.ComponentModel.BackgroundWorker()
        Me.bgwDatabases = New System.ComponentModel.BackgroundWorker()
        Me.pnlNewDatabase = New System.Windows.Forms.Panel()
        Me.txtScript = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtDatabaseName = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.btnCreateDatabase = New System.Windows.Forms.Button()
        Me.pnlAdvanced.SuspendLayout()
        Me.pnlSetup.SuspendLayout()
        Me.pnlNewDatabase.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label94
        '
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label94.Location = New System.Drawing.Point(12, 9)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(560, 40)
        Me.Label94.TabIndex = 66
        Me.Label94.Text = "Connection Setup"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlAdvanced
        '
        Me.pnlAdvanced.Controls.Add(Me.Label10)
        Me.pnlAdvanced.Controls.Add(Me.txtTerminalAdvanced)
        Me.pnlAdvanced.Controls.Add(Me.Label11)
        Me.pnlAdvanced.Controls.Add(Me.Label7)
        Me.pnlAdvanced.Controls.Add(Me.Label6)
        Me.pnlAdvanced.Controls.Add(Me.txtPassword)
        Me.pnlAdvanced.Controls.Add(Me.Label5)
        Me.pnlAdvanced.Controls.Add(Me.txtUsername)
        Me.pnlAdvanced.Controls.Add(Me.Label4)
        Me.pnlAdvanced.Controls.Add(Me.txtDatabase)
        Me.pnlAdvanced.Controls.Add(Me.Label2)
        Me.pnlAdvanced.Controls.Add(Me.txtServer)
        Me.pnlAdvanced.Controls.Add(Me.Button1)
        Me.pnlAdvanced.Controls.Add(Me.Button3)
        Me.pnlAdvanced.Location = New System.Drawing.Point(12, 52)
        Me.pnlAdvanced.Name = "pnlAdvanced"
        Me.pnlAdvanced.Size = New System.Drawing.Size(560, 399)
        Me.pnlAdvanced.TabIndex = 83
        Me.pnlAdvanced.Visible = False
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(-21, 176)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(210, 35)
        Me.Label10.TabIndex = 110
        Me.Label10.Text = "**Terminal Number:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTerminalAdvanced
        '
        Me.txtTerminalAdvanced.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTerminalAdvanced.Location = New System.Drawing.Point(195, 174)
        Me.txtTerminalAdvanced.Name = "txtTerminalAdvanced"
        Me.txtTerminalAdvanced.Size = New System.Drawing.Size(101, 35)
        Me.txtTerminalAdvanced.TabIndex = 109
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(192, 247)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(354, 70)
        Me.Label11.TabIndex = 111
        Me.Label11.Text = "**Enter the terminal number to identity this terminal.  Each number should be uni" & _
    "que and is used to store the terminal settings.  Examples: 0001, 0002"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label7.Location = New System.Drawing.Point(192, 212)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(368, 35)
        Me.Label7.TabIndex = 100
        Me.Label7.Text = "*If username is left blank, Windows Authentication will be used."
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(32, 135)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(156, 35)
        Me.Label6.TabIndex = 99
        Me.Label6.Text = "Password:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPassword
        '
        Me.txtPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(194, 133)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(333, 35)
        Me.txtPassword.TabIndex = 98
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(36, 94)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 35)
        Me.Label5.TabIndex = 97
        Me.Label5.Text = "*Username:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUsername
        '
        Me.txtUsername.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsername.Location = New System.Drawing.Point(194, 92)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(333, 35)
        Me.txtUsername.TabIndex = 96
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(40, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(148, 35)
        Me.Label4.TabIndex = 95
        Me.Label4.Text = "Database:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDatabase
        '
        Me.txtDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDatabase.Location = New System.Drawing.Point(194, 51)
        Me.txtDatabase.Name = "txtDatabase"
        Me.txtDatabase.Size = New System.Drawing.Size(333, 35)
        Me.txtDatabase.TabIndex = 94
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(36, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 35)
        Me.Label2.TabIndex = 93
        Me.Label2.Text = "Server:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtServer
        '
        Me.txtServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServer.Location = New System.Drawing.Point(194, 10)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(333, 35)
        Me.txtServer.TabIndex = 92
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.menu_red
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(3, 321)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 75)
        Me.Button1.TabIndex = 82
        Me.Button1.Text = "Back"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.menu_green
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(457, 321)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 75)
        Me.Button3.TabIndex = 81
        Me.Button3.Text = "Continue"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.BackgroundImage = My.Resources.Resources.menu_green
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(457, 321)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(100, 75)
        Me.Button4.TabIndex = 79
        Me.Button4.Text = "Continue"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.menu_red
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(3, 321)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 75)
        Me.Button2.TabIndex = 80
        Me.Button2.Text = "Exit"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'pnlSetup
        '
        Me.pnlSetup.Controls.Add(Me.Label8)
        Me.pnlSetup.Controls.Add(Me.txtTerminal)
        Me.pnlSetup.Controls.Add(Me.Label1)
        Me.pnlSetup.Controls.Add(Me.cmbDatabase)
        Me.pnlSetup.Controls.Add(Me.Label3)
        Me.pnlSetup.Controls.Add(Me.cmbServer)
        Me.pnlSetup.Controls.Add(Me.Button5)
        Me.pnlSetup.Controls.Add(Me.btnAdvanced)
        Me.pnlSetup.Controls.Add(Me.Button2)
        Me.pnlSetup.Controls.Add(Me.Button4)
        Me.pnlSetup.Controls.Add(Me.Label9)
        Me.pnlSetup.Location = New System.Drawing.Point(12, 52)
        Me.pnlSetup.Name = "pnlSetup"
        Me.pnlSetup.Size = New System.Drawing.Size(560, 399)
        Me.pnlSetup.TabIndex = 82
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(-9, 186)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(210, 35)
        Me.Label8.TabIndex = 107
        Me.Label8.Text = "*Terminal Number:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTerminal
        '
        Me.txtTerminal.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTerminal.Location = New System.Drawing.Point(207, 184)
        Me.txtTerminal.Name = "txtTerminal"
        Me.txtTerminal.Size = New System.Drawing.Size(101, 35)
        Me.txtTerminal.TabIndex = 106
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(35, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(166, 35)
        Me.Label1.TabIndex = 105
        Me.Label1.Text = "Database:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbDatabase
        '
        Me.cmbDatabase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDatabase.ForeColor = System.Drawing.Color.Black
        Me.cmbDatabase.FormattingEnabled = True
        Me.cmbDatabase.Location = New System.Drawing.Point(207, 146)
        Me.cmbDatabase.Name = "cmbDatabase"
        Me.cmbDatabase.Size = New System.Drawing.Size(333, 32)
        Me.cmbDatabase.TabIndex = 104
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(39, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(162, 35)
        Me.Label3.TabIndex = 103
        Me.Label3.Text = "Server:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbServer
        '
        Me.cmbServer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbServer.ForeColor = System.Drawing.Color.Black
        Me.cmbServer.FormattingEnabled = True
        Me.cmbServer.Items.AddRange(New Object() {"Loading..."})
        Me.cmbServer.Location = New System.Drawing.Point(207, 108)
        Me.cmbServer.Name = "cmbServer"
        Me.cmbServer.Size = New System.Drawing.Size(333, 32)
        Me.cmbServer.TabIndex = 102
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(3, 3)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(143, 42)
        Me.Button5.TabIndex = 98
        Me.Button5.Text = "Refresh Servers"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'btnAdvanced
        '
        Me.btnAdvanced.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdvanced.Location = New System.Drawing.Point(414, 3)
        Me.btnAdvanced.Name = "btnAdvanced"
        Me.btnAdvanced.Size = New System.Drawing.Size(143, 42)
        Me.btnAdvanced.TabIndex = 89
        Me.btnAdvanced.Text = "Advanced Setup"
        Me.btnAdvanced.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(203, 222)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(354, 70)
        Me.Label9.TabIndex = 108
        Me.Label9.Text = "*Enter the terminal number to identity this terminal.  Each number should be uniq" & _
    "ue and is used to store the terminal settings.  Examples: 0001, 0002"
        '
        'bgwServerList
        '
        '
        'bgwDatabases
        '
        '
        'pnlNewDatabase
        '
        Me.pnlNewDatabase.Controls.Add(Me.txtScript)
        Me.pnlNewDatabase.Controls.Add(Me.Label12)
        Me.pnlNewDatabase.Controls.Add(Me.Label17)
        Me.pnlNewDatabase.Controls.Add(Me.txtDatabaseName)
        Me.pnlNewDatabase.Controls.Add(Me.Button6)
        Me.pnlNewDatabase.Controls.Add(Me.btnCreateDatabase)
        Me.pnlNewDatabase.Location = New System.Drawing.Point(12, 52)
        Me.pnlNewDatabase.Name = "pnlNewDatabase"
        Me.pnlNewDatabase.Size = New System.Drawing.Size(560, 399)
        Me.pnlNewDatabase.TabIndex = 84
        Me.pnlNewDatabase.Visible = False
        '
        'txtScript
        '
        Me.txtScript.Location = New System.Drawing.Point(22, 91)
        Me.txtScript.Multiline = True
        Me.txtScript.Name = "txtScript"
        Me.txtScript.Size = New System.Drawing.Size(505, 226)
        Me.txtScript.TabIndex = 97
        Me.txtScript.Text = resources.GetString("txtScript.Text")
        Me.txtScript.Visible = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(0, 3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(560, 40)
        Me.Label12.TabIndex = 96
        Me.Label12.Text = "Create a New Database"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(18, 53)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(170, 35)
        Me.Label17.TabIndex = 95
        Me.Label17.Text = "Database Name:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDatabaseName
        '
        Me.txtDatabaseName.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDatabaseName.Location = New System.Drawing.Point(194, 51)
        Me.txtDatabaseName.Name = "txtDatabaseName"
        Me.txtDatabaseName.Size = New System.Drawing.Size(333, 35)
        Me.txtDatabaseName.TabIndex = 94
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.BackgroundImage = My.Resources.Resources.menu_red
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(3, 321)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(100, 75)
        Me.Button6.TabIndex = 82
        Me.Button6.Text = "Back"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'btnCreateDatabase
        '
        Me.btnCreateDatabase.BackColor = System.Drawing.Color.Transparent
        Me.btnCreateDatabase.BackgroundImage = My.Resources.Resources.menu_green
        Me.btnCreateDatabase.FlatAppearance.BorderSize = 0
        Me.btnCreateDatabase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCreateDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreateDatabase.Location = New System.Drawing.Point(457, 321)
        Me.btnCreateDatabase.Name = "btnCreateDatabase"
        Me.btnCreateDatabase.Size = New System.Drawing.Size(100, 75)
        Me.btnCreateDatabase.TabIndex = 81
        Me.btnCreateDatabase.Text = "Create Database"
        Me.btnCreateDatabase.UseVisualStyleBackColor = False
        '
        'frmConnection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(584, 463)
        Me.Controls.Add(Me.Label94)
        Me.Controls.Add(Me.pnlNewDatabase)
        Me.Controls.Add(Me.pnlAdvanced)
        Me.Controls.Add(Me.pnlSetup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmConnection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Connection"
        Me.pnlAdvanced.ResumeLayout(False)
        Me.pnlAdvanced.PerformLayout()
        Me.pnlSetup.ResumeLayout(False)
        Me.pnlSetup.PerformLayout()
        Me.pnlNewDatabase.ResumeLayout(False)
        Me.pnlNewDatabase.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents pnlAdvanced As System.Windows.Forms.Panel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents pnlSetup As System.Windows.Forms.Panel
    Friend WithEvents btnAdvanced As System.Windows.Forms.Button
    Friend WithEvents bgwServerList As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgwDatabases As System.ComponentModel.BackgroundWorker
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDatabase As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtTerminalAdvanced As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtTerminal As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbDatabase As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbServer As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents pnlNewDatabase As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtDatabaseName As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents btnCreateDatabase As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtScript As System.Windows.Forms.TextBox
End Class
