<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKeyboard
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
        Me.txtDisplay = New System.Windows.Forms.TextBox()
        Me.btnN1 = New System.Windows.Forms.Button()
        Me.btnN2 = New System.Windows.Forms.Button()
        Me.btnN3 = New System.Windows.Forms.Button()
        Me.btnN4 = New System.Windows.Forms.Button()
        Me.btnN5 = New System.Windows.Forms.Button()
        Me.btnN6 = New System.Windows.Forms.Button()
        Me.btnN7 = New System.Windows.Forms.Button()
        Me.btnN8 = New System.Windows.Forms.Button()
        Me.btnN9 = New System.Windows.Forms.Button()
        Me.btnN0 = New System.Windows.Forms.Button()
        Me.btnQ = New System.Windows.Forms.Button()
        Me.btnW = New System.Windows.Forms.Button()
        Me.btnE = New System.Windows.Forms.Button()
        Me.btnR = New System.Windows.Forms.Button()
        Me.btnT = New System.Windows.Forms.Button()
        Me.btnY = New System.Windows.Forms.Button()
        Me.btnU = New System.Windows.Forms.Button()
        Me.btnI = New System.Windows.Forms.Button()
        Me.btnO = New System.Windows.Forms.Button()
        Me.btnP = New System.Windows.Forms.Button()
        Me.btnA = New System.Windows.Forms.Button()
        Me.btnS = New System.Windows.Forms.Button()
        Me.btnD = New System.Windows.Forms.Button()
        Me.btnF = New System.Windows.Forms.Button()
        Me.btnG = New System.Windows.Forms.Button()
        Me.btnH = New System.Windows.Forms.Button()
        Me.btnJ = New System.Windows.Forms.Button()
        Me.btnK = New System.Windows.Forms.Button()
        Me.btnL = New System.Windows.Forms.Button()
        Me.btnQuote = New System.Windows.Forms.Button()
        Me.btnZ = New System.Windows.Forms.Button()
        Me.btnX = New System.Windows.Forms.Button()
        Me.btnC = New System.Windows.Forms.Button()
        Me.btnV = New System.Windows.Forms.Button()
        Me.btnB = New System.Windows.Forms.Button()
        Me.btnN = New System.Windows.Forms.Button()
        Me.btnM = New System.Windows.Forms.Button()
        Me.btnComma = New System.Windows.Forms.Button()
        Me.btnDot = New System.Windows.Forms.Button()
        Me.btnDash = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnShift = New System.Windows.Forms.Button()
        Me.btnSpace = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtDisplay
        '
        Me.txtDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisplay.Location = New System.Drawing.Point(20, 15)
        Me.txtDisplay.ReadOnly = True
        Me.txtDisplay.Name = "txtDisplay"
        Me.txtDisplay.Size = New System.Drawing.Size(790, 35)
        Me.txtDisplay.TabIndex = 0
        '
        'btnN1
        '
        Me.btnN1.BackColor = System.Drawing.Color.Transparent
        Me.btnN1.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnN1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnN1.FlatAppearance.BorderSize = 0
        Me.btnN1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnN1.Location = New System.Drawing.Point(20, 60)
        Me.btnN1.Name = "btnN1"
        Me.btnN1.Size = New System.Drawing.Size(66, 60)
        Me.btnN1.TabIndex = 1
        Me.btnN1.Tag = "1"
        Me.btnN1.Text = "1"
        Me.btnN1.UseVisualStyleBackColor = False
        '
        'btnN2
        '
        Me.btnN2.BackColor = System.Drawing.Color.Transparent
        Me.btnN2.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnN2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnN2.FlatAppearance.BorderSize = 0
        Me.btnN2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnN2.Location = New System.Drawing.Point(90, 60)
        Me.btnN2.Name = "btnN2"
        Me.btnN2.Size = New System.Drawing.Size(66, 60)
        Me.btnN2.TabIndex = 2
        Me.btnN2.Tag = "2"
        Me.btnN2.Text = "2"
        Me.btnN2.UseVisualStyleBackColor = False
        '
        'btnN3
        '
        Me.btnN3.BackColor = System.Drawing.Color.Transparent
        Me.btnN3.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnN3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnN3.FlatAppearance.BorderSize = 0
        Me.btnN3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnN3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnN3.Location = New System.Drawing.Point(160, 60)
        Me.btnN3.Name = "btnN3"
        Me.btnN3.Size = New System.Drawing.Size(66, 60)
        Me.btnN3.TabIndex = 3
        Me.btnN3.Tag = "3"
        Me.btnN3.Text = "3"
        Me.btnN3.UseVisualStyleBackColor = False
        '
        'btnN4
        '
        Me.btnN4.BackColor = System.Drawing.Color.Transparent
        Me.btnN4.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnN4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnN4.FlatAppearance.BorderSize = 0
        Me.btnN4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnN4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnN4.Location = New System.Drawing.Point(230, 60)
        Me.btnN4.Name = "btnN4"
        Me.btnN4.Size = New System.Drawing.Size(66, 60)
        Me.btnN4.TabIndex = 4
        Me.btnN4.Tag = "4"
        Me.btnN4.Text = "4"
        Me.btnN4.UseVisualStyleBackColor = False
        '
        'btnN5
        '
        Me.btnN5.BackColor = System.Drawing.Color.Transparent
        Me.btnN5.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnN5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnN5.FlatAppearance.BorderSize = 0
        Me.btnN5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnN5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnN5.Location = New System.Drawing.Point(300, 60)
        Me.btnN5.Name = "btnN5"
        Me.btnN5.Size = New System.Drawing.Size(66, 60)
        Me.btnN5.TabIndex = 5
        Me.btnN5.Tag = "5"
        Me.btnN5.Text = "5"
        Me.btnN5.UseVisualStyleBackColor = False
        '
        'btnN6
        '
        Me.btnN6.BackColor = System.Drawing.Color.Transparent
        Me.btnN6.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnN6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnN6.FlatAppearance.BorderSize = 0
        Me.btnN6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnN6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnN6.Location = New System.Drawing.Point(370, 60)
        Me.btnN6.Name = "btnN6"
        Me.btnN6.Size = New System.Drawing.Size(66, 60)
        Me.btnN6.TabIndex = 6
        Me.btnN6.Tag = "6"
        Me.btnN6.Text = "6"
        Me.btnN6.UseVisualStyleBackColor = False
        '
        'btnN7
        '
        Me.btnN7.BackColor = System.Drawing.Color.Transparent
        Me.btnN7.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnN7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnN7.FlatAppearance.BorderSize = 0
        Me.btnN7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnN7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnN7.Location = New System.Drawing.Point(440, 60)
        Me.btnN7.Name = "btnN7"
        Me.btnN7.Size = New System.Drawing.Size(66, 60)
        Me.btnN7.TabIndex = 7
        Me.btnN7.Tag = "7"
        Me.btnN7.Text = "7"
        Me.btnN7.UseVisualStyleBackColor = False
        '
        'btnN8
        '
        Me.btnN8.BackColor = System.Drawing.Color.Transparent
        Me.btnN8.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnN8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnN8.FlatAppearance.BorderSize = 0
        Me.btnN8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnN8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnN8.Location = New System.Drawing.Point(510, 60)
        Me.btnN8.Name = "btnN8"
        Me.btnN8.Size = New System.Drawing.Size(66, 60)
        Me.btnN8.TabIndex = 8
        Me.btnN8.Tag = "8"
        Me.btnN8.Text = "8"
        Me.btnN8.UseVisualStyleBackColor = False
        '
        'btnN9
        '
        Me.btnN9.BackColor = System.Drawing.Color.Transparent
        Me.btnN9.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnN9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnN9.FlatAppearance.BorderSize = 0
        Me.btnN9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnN9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnN9.Location = New System.Drawing.Point(580, 60)
        Me.btnN9.Name = "btnN9"
        Me.btnN9.Size = New System.Drawing.Size(66, 60)
        Me.btnN9.TabIndex = 9
        Me.btnN9.Tag = "9"
        Me.btnN9.Text = "9"
        Me.btnN9.UseVisualStyleBackColor = False
        '
        'btnN0
        '
        Me.btnN0.BackColor = System.Drawing.Color.Transparent
        Me.btnN0.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnN0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnN0.FlatAppearance.BorderSize = 0
        Me.btnN0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnN0.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnN0.Location = New System.Drawing.Point(650, 60)
        Me.btnN0.Name = "btnN0"
        Me.btnN0.Size = New System.Drawing.Size(66, 60)
        Me.btnN0.TabIndex = 10
        Me.btnN0.Tag = "0"
        Me.btnN0.Text = "0"
        Me.btnN0.UseVisualStyleBackColor = False
        '
        'btnQ
        '
        Me.btnQ.BackColor = System.Drawing.Color.Transparent
        Me.btnQ.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnQ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnQ.FlatAppearance.BorderSize = 0
        Me.btnQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQ.Location = New System.Drawing.Point(38, 125)
        Me.btnQ.Name = "btnQ"
        Me.btnQ.Size = New System.Drawing.Size(66, 60)
        Me.btnQ.TabIndex = 11
        Me.btnQ.Tag = "Q"
        Me.btnQ.Text = "Q"
        Me.btnQ.UseVisualStyleBackColor = False
        '
        'btnW
        '
        Me.btnW.BackColor = System.Drawing.Color.Transparent
        Me.btnW.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnW.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnW.FlatAppearance.BorderSize = 0
        Me.btnW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnW.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnW.Location = New System.Drawing.Point(108, 125)
        Me.btnW.Name = "btnW"
        Me.btnW.Size = New System.Drawing.Size(66, 60)
        Me.btnW.TabIndex = 12
        Me.btnW.Tag = "W"
        Me.btnW.Text = "W"
        Me.btnW.UseVisualStyleBackColor = False
        '
        'btnE
        '
        Me.btnE.BackColor = System.Drawing.Color.Transparent
        Me.btnE.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnE.FlatAppearance.BorderSize = 0
        Me.btnE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnE.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnE.Location = New System.Drawing.Point(178, 125)
        Me.btnE.Name = "btnE"
        Me.btnE.Size = New System.Drawing.Size(66, 60)
        Me.btnE.TabIndex = 13
        Me.btnE.Tag = "E"
        Me.btnE.Text = "E"
        Me.btnE.UseVisualStyleBackColor = False
        '
        'btnR
        '
        Me.btnR.BackColor = System.Drawing.Color.Transparent
        Me.btnR.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnR.FlatAppearance.BorderSize = 0
        Me.btnR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnR.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnR.Location = New System.Drawing.Point(248, 125)
        Me.btnR.Name = "btnR"
        Me.btnR.Size = New System.Drawing.Size(66, 60)
        Me.btnR.TabIndex = 14
        Me.btnR.Tag = "R"
        Me.btnR.Text = "R"
        Me.btnR.UseVisualStyleBackColor = False
        '
        'btnT
        '
        Me.btnT.BackColor = System.Drawing.Color.Transparent
        Me.btnT.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnT.FlatAppearance.BorderSize = 0
        Me.btnT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnT.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnT.Location = New System.Drawing.Point(318, 125)
        Me.btnT.Name = "btnT"
        Me.btnT.Size = New System.Drawing.Size(66, 60)
        Me.btnT.TabIndex = 15
        Me.btnT.Tag = "T"
        Me.btnT.Text = "T"
        Me.btnT.UseVisualStyleBackColor = False
        '
        'btnY
        '
        Me.btnY.BackColor = System.Drawing.Color.Transparent
        Me.btnY.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnY.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnY.FlatAppearance.BorderSize = 0
        Me.btnY.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnY.Location = New System.Drawing.Point(388, 125)
        Me.btnY.Name = "btnY"
        Me.btnY.Size = New System.Drawing.Size(66, 60)
        Me.btnY.TabIndex = 16
        Me.btnY.Tag = "Y"
        Me.btnY.Text = "Y"
        Me.btnY.UseVisualStyleBackColor = False
        '
        'btnU
        '
        Me.btnU.BackColor = System.Drawing.Color.Transparent
        Me.btnU.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnU.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnU.FlatAppearance.BorderSize = 0
        Me.btnU.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnU.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnU.Location = New System.Drawing.Point(458, 125)
        Me.btnU.Name = "btnU"
        Me.btnU.Size = New System.Drawing.Size(66, 60)
        Me.btnU.TabIndex = 17
        Me.btnU.Tag = "U"
        Me.btnU.Text = "U"
        Me.btnU.UseVisualStyleBackColor = False
        '
        'btnI
        '
        Me.btnI.BackColor = System.Drawing.Color.Transparent
        Me.btnI.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnI.FlatAppearance.BorderSize = 0
        Me.btnI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnI.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnI.Location = New System.Drawing.Point(528, 125)
        Me.btnI.Name = "btnI"
        Me.btnI.Size = New System.Drawing.Size(66, 60)
        Me.btnI.TabIndex = 18
        Me.btnI.Tag = "I"
        Me.btnI.Text = "I"
        Me.btnI.UseVisualStyleBackColor = False
        '
        'btnO
        '
        Me.btnO.BackColor = System.Drawing.Color.Transparent
        Me.btnO.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnO.FlatAppearance.BorderSize = 0
        Me.btnO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnO.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnO.Location = New System.Drawing.Point(598, 125)
        Me.btnO.Name = "btnO"
        Me.btnO.Size = New System.Drawing.Size(66, 60)
        Me.btnO.TabIndex = 19
        Me.btnO.Tag = "O"
        Me.btnO.Text = "O"
        Me.btnO.UseVisualStyleBackColor = False
        '
        'btnP
        '
        Me.btnP.BackColor = System.Drawing.Color.Transparent
        Me.btnP.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnP.FlatAppearance.BorderSize = 0
        Me.btnP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnP.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnP.Location = New System.Drawing.Point(668, 125)
        Me.btnP.Name = "btnP"
        Me.btnP.Size = New System.Drawing.Size(66, 60)
        Me.btnP.TabIndex = 20
        Me.btnP.Tag = "P"
        Me.btnP.Text = "P"
        Me.btnP.UseVisualStyleBackColor = False
        '
        'btnA
        '
        Me.btnA.BackColor = System.Drawing.Color.Transparent
        Me.btnA.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnA.FlatAppearance.BorderSize = 0
        Me.btnA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnA.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnA.Location = New System.Drawing.Point(56, 190)
        Me.btnA.Name = "btnA"
        Me.btnA.Size = New System.Drawing.Size(66, 60)
        Me.btnA.TabIndex = 21
        Me.btnA.Tag = "A"
        Me.btnA.Text = "A"
        Me.btnA.UseVisualStyleBackColor = False
        '
        'btnS
        '
        Me.btnS.BackColor = System.Drawing.Color.Transparent
        Me.btnS.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnS.FlatAppearance.BorderSize = 0
        Me.btnS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnS.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnS.Location = New System.Drawing.Point(126, 190)
        Me.btnS.Name = "btnS"
        Me.btnS.Size = New System.Drawing.Size(66, 60)
        Me.btnS.TabIndex = 22
        Me.btnS.Tag = "S"
        Me.btnS.Text = "S"
        Me.btnS.UseVisualStyleBackColor = False
        '
        'btnD
        '
        Me.btnD.BackColor = System.Drawing.Color.Transparent
        Me.btnD.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnD.FlatAppearance.BorderSize = 0
        Me.btnD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnD.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnD.Location = New System.Drawing.Point(196, 190)
        Me.btnD.Name = "btnD"
        Me.btnD.Size = New System.Drawing.Size(66, 60)
        Me.btnD.TabIndex = 23
        Me.btnD.Tag = "D"
        Me.btnD.Text = "D"
        Me.btnD.UseVisualStyleBackColor = False
        '
        'btnF
        '
        Me.btnF.BackColor = System.Drawing.Color.Transparent
        Me.btnF.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF.FlatAppearance.BorderSize = 0
        Me.btnF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF.Location = New System.Drawing.Point(266, 190)
        Me.btnF.Name = "btnF"
        Me.btnF.Size = New System.Drawing.Size(66, 60)
        Me.btnF.TabIndex = 24
        Me.btnF.Tag = "F"
        Me.btnF.Text = "F"
        Me.btnF.UseVisualStyleBackColor = False
        '
        'btnG
        '
        Me.btnG.BackColor = System.Drawing.Color.Transparent
        Me.btnG.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnG.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnG.FlatAppearance.BorderSize = 0
        Me.btnG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnG.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnG.Location = New System.Drawing.Point(336, 190)
        Me.btnG.Name = "btnG"
        Me.btnG.Size = New System.Drawing.Size(66, 60)
        Me.btnG.TabIndex = 25
        Me.btnG.Tag = "G"
        Me.btnG.Text = "G"
        Me.btnG.UseVisualStyleBackColor = False
        '
        'btnH
        '
        Me.btnH.BackColor = System.Drawing.Color.Transparent
        Me.btnH.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnH.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnH.FlatAppearance.BorderSize = 0
        Me.btnH.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnH.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnH.Location = New System.Drawing.Point(406, 190)
        Me.btnH.Name = "btnH"
        Me.btnH.Size = New System.Drawing.Size(66, 60)
        Me.btnH.TabIndex = 26
        Me.btnH.Tag = "H"
        Me.btnH.Text = "H"
        Me.btnH.UseVisualStyleBackColor = False
        '
        'btnJ
        '
        Me.btnJ.BackColor = System.Drawing.Color.Transparent
        Me.btnJ.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnJ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnJ.FlatAppearance.BorderSize = 0
        Me.btnJ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnJ.Location = New System.Drawing.Point(476, 190)
        Me.btnJ.Name = "btnJ"
        Me.btnJ.Size = New System.Drawing.Size(66, 60)
        Me.btnJ.TabIndex = 27
        Me.btnJ.Tag = "J"
        Me.btnJ.Text = "J"
        Me.btnJ.UseVisualStyleBackColor = False
        '
        'btnK
        '
        Me.btnK.BackColor = System.Drawing.Color.Transparent
        Me.btnK.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnK.FlatAppearance.BorderSize = 0
        Me.btnK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnK.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnK.Location = New System.Drawing.Point(546, 190)
        Me.btnK.Name = "btnK"
        Me.btnK.Size = New System.Drawing.Size(66, 60)
        Me.btnK.TabIndex = 28
        Me.btnK.Tag = "K"
        Me.btnK.Text = "K"
        Me.btnK.UseVisualStyleBackColor = False
        '
        'btnL
        '
        Me.btnL.BackColor = System.Drawing.Color.Transparent
        Me.btnL.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnL.FlatAppearance.BorderSize = 0
        Me.btnL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnL.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnL.Location = New System.Drawing.Point(616, 190)
        Me.btnL.Name = "btnL"
        Me.btnL.Size = New System.Drawing.Size(66, 60)
        Me.btnL.TabIndex = 29
        Me.btnL.Tag = "L"
        Me.btnL.Text = "L"
        Me.btnL.UseVisualStyleBackColor = False
        '
        'btnQuote
        '
        Me.btnQuote.BackColor = System.Drawing.Color.Transparent
        Me.btnQuote.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnQuote.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnQuote.FlatAppearance.BorderSize = 0
        Me.btnQuote.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnQuote.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuote.Location = New System.Drawing.Point(686, 190)
        Me.btnQuote.Name = "btnQuote"
        Me.btnQuote.Size = New System.Drawing.Size(66, 60)
        Me.btnQuote.TabIndex = 30
        Me.btnQuote.Tag = "'"
        Me.btnQuote.Text = "'"
        Me.btnQuote.UseVisualStyleBackColor = False
        '
        'btnZ
        '
        Me.btnZ.BackColor = System.Drawing.Color.Transparent
        Me.btnZ.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnZ.FlatAppearance.BorderSize = 0
        Me.btnZ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZ.Location = New System.Drawing.Point(74, 255)
        Me.btnZ.Name = "btnZ"
        Me.btnZ.Size = New System.Drawing.Size(66, 60)
        Me.btnZ.TabIndex = 31
        Me.btnZ.Tag = "Z"
        Me.btnZ.Text = "Z"
        Me.btnZ.UseVisualStyleBackColor = False
        '
        'btnX
        '
        Me.btnX.BackColor = System.Drawing.Color.Transparent
        Me.btnX.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnX.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnX.FlatAppearance.BorderSize = 0
        Me.btnX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnX.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnX.Location = New System.Drawing.Point(144, 255)
        Me.btnX.Name = "btnX"
        Me.btnX.Size = New System.Drawing.Size(66, 60)
        Me.btnX.TabIndex = 32
        Me.btnX.Tag = "X"
        Me.btnX.Text = "X"
        Me.btnX.UseVisualStyleBackColor = False
        '
        'btnC
        '
        Me.btnC.BackColor = System.Drawing.Color.Transparent
        Me.btnC.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnC.FlatAppearance.BorderSize = 0
        Me.btnC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnC.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC.Location = New System.Drawing.Point(214, 255)
        Me.btnC.Name = "btnC"
        Me.btnC.Size = New System.Drawing.Size(66, 60)
        Me.btnC.TabIndex = 33
        Me.btnC.Tag = "C"
        Me.btnC.Text = "C"
        Me.btnC.UseVisualStyleBackColor = False
        '
        'btnV
        '
        Me.btnV.BackColor = System.Drawing.Color.Transparent
        Me.btnV.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnV.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnV.FlatAppearance.BorderSize = 0
        Me.btnV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnV.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnV.Location = New System.Drawing.Point(284, 255)
        Me.btnV.Name = "btnV"
        Me.btnV.Size = New System.Drawing.Size(66, 60)
        Me.btnV.TabIndex = 34
        Me.btnV.Tag = "V"
        Me.btnV.Text = "V"
        Me.btnV.UseVisualStyleBackColor = False
        '
        'btnB
        '
        Me.btnB.BackColor = System.Drawing.Color.Transparent
        Me.btnB.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnB.FlatAppearance.BorderSize = 0
        Me.btnB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnB.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnB.Location = New System.Drawing.Point(354, 255)
        Me.btnB.Name = "btnB"
        Me.btnB.Size = New System.Drawing.Size(66, 60)
        Me.btnB.TabIndex = 35
        Me.btnB.Tag = "B"
        Me.btnB.Text = "B"
        Me.btnB.UseVisualStyleBackColor = False
        '
        'btnN
        '
        Me.btnN.BackColor = System.Drawing.Color.Transparent
        Me.btnN.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnN.FlatAppearance.BorderSize = 0
        Me.btnN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnN.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnN.Location = New System.Drawing.Point(424, 255)
        Me.btnN.Name = "btnN"
        Me.btnN.Size = New System.Drawing.Size(66, 60)
        Me.btnN.TabIndex = 36
        Me.btnN.Tag = "N"
        Me.btnN.Text = "N"
        Me.btnN.UseVisualStyleBackColor = False
        '
        'btnM
        '
        Me.btnM.BackColor = System.Drawing.Color.Transparent
        Me.btnM.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnM.FlatAppearance.BorderSize = 0
        Me.btnM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnM.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnM.Location = New System.Drawing.Point(494, 255)
        Me.btnM.Name = "btnM"
        Me.btnM.Size = New System.Drawing.Size(66, 60)
        Me.btnM.TabIndex = 37
        Me.btnM.Tag = "M"
        Me.btnM.Text = "M"
        Me.btnM.UseVisualStyleBackColor = False
        '
        'btnComma
        '
        Me.btnComma.BackColor = System.Drawing.Color.Transparent
        Me.btnComma.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnComma.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnComma.FlatAppearance.BorderSize = 0
        Me.btnComma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnComma.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnComma.Location = New System.Drawing.Point(564, 255)
        Me.btnComma.Name = "btnComma"
        Me.btnComma.Size = New System.Drawing.Size(66, 60)
        Me.btnComma.TabIndex = 38
        Me.btnComma.Tag = ","
        Me.btnComma.Text = ","
        Me.btnComma.UseVisualStyleBackColor = False
        '
        'btnDot
        '
        Me.btnDot.BackColor = System.Drawing.Color.Transparent
        Me.btnDot.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnDot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDot.FlatAppearance.BorderSize = 0
        Me.btnDot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDot.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDot.Location = New System.Drawing.Point(634, 255)
        Me.btnDot.Name = "btnDot"
        Me.btnDot.Size = New System.Drawing.Size(66, 60)
        Me.btnDot.TabIndex = 39
        Me.btnDot.Tag = "."
        Me.btnDot.Text = "."
        Me.btnDot.UseVisualStyleBackColor = False
        '
        'btnDash
        '
        Me.btnDash.BackColor = System.Drawing.Color.Transparent
        Me.btnDash.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnDash.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDash.FlatAppearance.BorderSize = 0
        Me.btnDash.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDash.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDash.Location = New System.Drawing.Point(704, 255)
        Me.btnDash.Name = "btnDash"
        Me.btnDash.Size = New System.Drawing.Size(66, 60)
        Me.btnDash.TabIndex = 40
        Me.btnDash.Tag = "-"
        Me.btnDash.Text = "-"
        Me.btnDash.UseVisualStyleBackColor = False
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.Transparent
        Me.btnBack.BackgroundImage = My.Resources.Resources.menu_orange
        Me.btnBack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBack.FlatAppearance.BorderSize = 0
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.Location = New System.Drawing.Point(730, 60)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(80, 60)
        Me.btnBack.TabIndex = 41
        Me.btnBack.Text = "<-"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'btnShift
        '
        Me.btnShift.BackColor = System.Drawing.Color.Transparent
        Me.btnShift.BackgroundImage = My.Resources.Resources.menu_dblue
        Me.btnShift.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnShift.FlatAppearance.BorderSize = 0
        Me.btnShift.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShift.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShift.Location = New System.Drawing.Point(20, 320)
        Me.btnShift.Name = "btnShift"
        Me.btnShift.Size = New System.Drawing.Size(110, 70)
        Me.btnShift.TabIndex = 42
        Me.btnShift.Text = "Shift"
        Me.btnShift.UseVisualStyleBackColor = False
        '
        'btnSpace
        '
        Me.btnSpace.BackColor = System.Drawing.Color.Transparent
        Me.btnSpace.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnSpace.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSpace.FlatAppearance.BorderSize = 0
        Me.btnSpace.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSpace.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSpace.Location = New System.Drawing.Point(135, 320)
        Me.btnSpace.Name = "btnSpace"
        Me.btnSpace.Size = New System.Drawing.Size(260, 70)
        Me.btnSpace.TabIndex = 43
        Me.btnSpace.Text = "Space"
        Me.btnSpace.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.Transparent
        Me.btnClear.BackgroundImage = My.Resources.Resources.menu_orange
        Me.btnClear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClear.FlatAppearance.BorderSize = 0
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.Location = New System.Drawing.Point(400, 320)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(100, 70)
        Me.btnClear.TabIndex = 44
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.BackgroundImage = My.Resources.Resources.menu_red
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(590, 320)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(105, 70)
        Me.btnCancel.TabIndex = 45
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        Me.btnOK.BackgroundImage = My.Resources.Resources.menu_green
        Me.btnOK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOK.FlatAppearance.BorderSize = 0
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(705, 320)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(105, 70)
        Me.btnOK.TabIndex = 46
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'frmKeyboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Yellow
        Me.BackgroundImage = My.Resources.Resources.background_800x600
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(830, 405)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnSpace)
        Me.Controls.Add(Me.btnShift)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnDash)
        Me.Controls.Add(Me.btnDot)
        Me.Controls.Add(Me.btnComma)
        Me.Controls.Add(Me.btnM)
        Me.Controls.Add(Me.btnN)
        Me.Controls.Add(Me.btnB)
        Me.Controls.Add(Me.btnV)
        Me.Controls.Add(Me.btnC)
        Me.Controls.Add(Me.btnX)
        Me.Controls.Add(Me.btnZ)
        Me.Controls.Add(Me.btnQuote)
        Me.Controls.Add(Me.btnL)
        Me.Controls.Add(Me.btnK)
        Me.Controls.Add(Me.btnJ)
        Me.Controls.Add(Me.btnH)
        Me.Controls.Add(Me.btnG)
        Me.Controls.Add(Me.btnF)
        Me.Controls.Add(Me.btnD)
        Me.Controls.Add(Me.btnS)
        Me.Controls.Add(Me.btnA)
        Me.Controls.Add(Me.btnP)
        Me.Controls.Add(Me.btnO)
        Me.Controls.Add(Me.btnI)
        Me.Controls.Add(Me.btnU)
        Me.Controls.Add(Me.btnY)
        Me.Controls.Add(Me.btnT)
        Me.Controls.Add(Me.btnR)
        Me.Controls.Add(Me.btnE)
        Me.Controls.Add(Me.btnW)
        Me.Controls.Add(Me.btnQ)
        Me.Controls.Add(Me.btnN0)
        Me.Controls.Add(Me.btnN9)
        Me.Controls.Add(Me.btnN8)
        Me.Controls.Add(Me.btnN7)
        Me.Controls.Add(Me.btnN6)
        Me.Controls.Add(Me.btnN5)
        Me.Controls.Add(Me.btnN4)
        Me.Controls.Add(Me.btnN3)
        Me.Controls.Add(Me.btnN2)
        Me.Controls.Add(Me.btnN1)
        Me.Controls.Add(Me.txtDisplay)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmKeyboard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmKeyboard"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Yellow
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDisplay As System.Windows.Forms.TextBox
    Friend WithEvents btnN1 As System.Windows.Forms.Button
    Friend WithEvents btnN2 As System.Windows.Forms.Button
    Friend WithEvents btnN3 As System.Windows.Forms.Button
    Friend WithEvents btnN4 As System.Windows.Forms.Button
    Friend WithEvents btnN5 As System.Windows.Forms.Button
    Friend WithEvents btnN6 As System.Windows.Forms.Button
    Friend WithEvents btnN7 As System.Windows.Forms.Button
    Friend WithEvents btnN8 As System.Windows.Forms.Button
    Friend WithEvents btnN9 As System.Windows.Forms.Button
    Friend WithEvents btnN0 As System.Windows.Forms.Button
    Friend WithEvents btnQ As System.Windows.Forms.Button
    Friend WithEvents btnW As System.Windows.Forms.Button
    Friend WithEvents btnE As System.Windows.Forms.Button
    Friend WithEvents btnR As System.Windows.Forms.Button
    Friend WithEvents btnT As System.Windows.Forms.Button
    Friend WithEvents btnY As System.Windows.Forms.Button
    Friend WithEvents btnU As System.Windows.Forms.Button
    Friend WithEvents btnI As System.Windows.Forms.Button
    Friend WithEvents btnO As System.Windows.Forms.Button
    Friend WithEvents btnP As System.Windows.Forms.Button
    Friend WithEvents btnA As System.Windows.Forms.Button
    Friend WithEvents btnS As System.Windows.Forms.Button
    Friend WithEvents btnD As System.Windows.Forms.Button
    Friend WithEvents btnF As System.Windows.Forms.Button
    Friend WithEvents btnG As System.Windows.Forms.Button
    Friend WithEvents btnH As System.Windows.Forms.Button
    Friend WithEvents btnJ As System.Windows.Forms.Button
    Friend WithEvents btnK As System.Windows.Forms.Button
    Friend WithEvents btnL As System.Windows.Forms.Button
    Friend WithEvents btnQuote As System.Windows.Forms.Button
    Friend WithEvents btnZ As System.Windows.Forms.Button
    Friend WithEvents btnX As System.Windows.Forms.Button
    Friend WithEvents btnC As System.Windows.Forms.Button
    Friend WithEvents btnV As System.Windows.Forms.Button
    Friend WithEvents btnB As System.Windows.Forms.Button
    Friend WithEvents btnN As System.Windows.Forms.Button
    Friend WithEvents btnM As System.Windows.Forms.Button
    Friend WithEvents btnComma As System.Windows.Forms.Button
    Friend WithEvents btnDot As System.Windows.Forms.Button
    Friend WithEvents btnDash As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnShift As System.Windows.Forms.Button
    Friend WithEvents btnSpace As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
