<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrderNumSeq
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrderNumSeq))
        Me.pnlPassword = New System.Windows.Forms.Panel()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.txtInput2 = New System.Windows.Forms.TextBox()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnSubmit = New System.Windows.Forms.Button()
        Me.lblText = New System.Windows.Forms.Label()
        Me.btnRow1A = New System.Windows.Forms.Button()
        Me.btnRow1B = New System.Windows.Forms.Button()
        Me.btnRow1C = New System.Windows.Forms.Button()
        Me.btnRow1D = New System.Windows.Forms.Button()
        Me.btnRow1Z = New System.Windows.Forms.Button()
        Me.btnRow2Z = New System.Windows.Forms.Button()
        Me.btnRow2D = New System.Windows.Forms.Button()
        Me.btnRow2C = New System.Windows.Forms.Button()
        Me.btnRow2B = New System.Windows.Forms.Button()
        Me.btnRow2A = New System.Windows.Forms.Button()
        Me.btnRow3Z = New System.Windows.Forms.Button()
        Me.btnRow3D = New System.Windows.Forms.Button()
        Me.btnRow3C = New System.Windows.Forms.Button()
        Me.btnRow3B = New System.Windows.Forms.Button()
        Me.btnRow3A = New System.Windows.Forms.Button()
        Me.btnRow4Z = New System.Windows.Forms.Button()
        Me.btnRow4D = New System.Windows.Forms.Button()
        Me.btnRow4C = New System.Windows.Forms.Button()
        Me.btnRow4B = New System.Windows.Forms.Button()
        Me.btnRow4A = New System.Windows.Forms.Button()
        Me.btnRow5Z = New System.Windows.Forms.Button()
        Me.btnRow5D = New System.Windows.Forms.Button()
        Me.btnRow5C = New System.Windows.Forms.Button()
        Me.btnRow5B = New System.Windows.Forms.Button()
        Me.btnRow5A = New System.Windows.Forms.Button()
        Me.btnRow1X = New System.Windows.Forms.Button()
        Me.btnRow2X = New System.Windows.Forms.Button()
        Me.btnRow3X = New System.Windows.Forms.Button()
        Me.btnRow4X = New System.Windows.Forms.Button()
        Me.btnRow5X = New System.Windows.Forms.Button()
        Me.pnlPassword.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlPassword
        '
        Me.pnlPassword.BackColor = System.Drawing.Color.White
        Me.pnlPassword.Controls.Add(Me.Button38)
        Me.pnlPassword.Controls.Add(Me.FlowLayoutPanel2)
        Me.pnlPassword.Controls.Add(Me.btnSubmit)
        Me.pnlPassword.Location = New System.Drawing.Point(147, 274)
        Me.pnlPassword.Name = "pnlPassword"
        Me.pnlPassword.Size = New System.Drawing.Size(374, 301)
        Me.pnlPassword.TabIndex = 2
        '
        'Button38
        '
        Me.Button38.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button38.BackgroundImage = CType(resources.GetObject("Button38.BackgroundImage"), System.Drawing.Image)
        Me.Button38.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button38.FlatAppearance.BorderSize = 0
        Me.Button38.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button38.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button38.ForeColor = System.Drawing.Color.Black
        Me.Button38.Location = New System.Drawing.Point(280, 6)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(80, 39)
        Me.Button38.TabIndex = 28
        Me.Button38.Tag = "btnColorGreen"
        Me.Button38.Text = "A"
        Me.Button38.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.txtInput2)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button14)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button15)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button16)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button17)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button18)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button19)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button20)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button21)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button22)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button23)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button24)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button1)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(260, 294)
        Me.FlowLayoutPanel2.TabIndex = 16
        '
        'txtInput2
        '
        Me.txtInput2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInput2.Location = New System.Drawing.Point(3, 3)
        Me.txtInput2.Name = "txtInput2"
        Me.txtInput2.Size = New System.Drawing.Size(252, 31)
        Me.txtInput2.TabIndex = 12
        Me.txtInput2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button14.BackgroundImage = CType(resources.GetObject("Button14.BackgroundImage"), System.Drawing.Image)
        Me.Button14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button14.FlatAppearance.BorderSize = 0
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.ForeColor = System.Drawing.Color.Black
        Me.Button14.Location = New System.Drawing.Point(3, 40)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(80, 58)
        Me.Button14.TabIndex = 0
        Me.Button14.Tag = "btnColorGreen"
        Me.Button14.Text = "1"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button15.BackgroundImage = CType(resources.GetObject("Button15.BackgroundImage"), System.Drawing.Image)
        Me.Button15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button15.FlatAppearance.BorderSize = 0
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.ForeColor = System.Drawing.Color.Black
        Me.Button15.Location = New System.Drawing.Point(89, 40)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(80, 58)
        Me.Button15.TabIndex = 1
        Me.Button15.Tag = "btnColorGreen"
        Me.Button15.Text = "2"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button16.BackgroundImage = CType(resources.GetObject("Button16.BackgroundImage"), System.Drawing.Image)
        Me.Button16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button16.FlatAppearance.BorderSize = 0
        Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button16.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.ForeColor = System.Drawing.Color.Black
        Me.Button16.Location = New System.Drawing.Point(175, 40)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(80, 58)
        Me.Button16.TabIndex = 2
        Me.Button16.Tag = "btnColorGreen"
        Me.Button16.Text = "3"
        Me.Button16.UseVisualStyleBackColor = False
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button17.BackgroundImage = CType(resources.GetObject("Button17.BackgroundImage"), System.Drawing.Image)
        Me.Button17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button17.FlatAppearance.BorderSize = 0
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.ForeColor = System.Drawing.Color.Black
        Me.Button17.Location = New System.Drawing.Point(3, 104)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(80, 58)
        Me.Button17.TabIndex = 3
        Me.Button17.Tag = "btnColorGreen"
        Me.Button17.Text = "4"
        Me.Button17.UseVisualStyleBackColor = False
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button18.BackgroundImage = CType(resources.GetObject("Button18.BackgroundImage"), System.Drawing.Image)
        Me.Button18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button18.FlatAppearance.BorderSize = 0
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.ForeColor = System.Drawing.Color.Black
        Me.Button18.Location = New System.Drawing.Point(89, 104)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(80, 58)
        Me.Button18.TabIndex = 4
        Me.Button18.Tag = "btnColorGreen"
        Me.Button18.Text = "5"
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button19.BackgroundImage = CType(resources.GetObject("Button19.BackgroundImage"), System.Drawing.Image)
        Me.Button19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button19.FlatAppearance.BorderSize = 0
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button19.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.ForeColor = System.Drawing.Color.Black
        Me.Button19.Location = New System.Drawing.Point(175, 104)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(80, 58)
        Me.Button19.TabIndex = 5
        Me.Button19.Tag = "btnColorGreen"
        Me.Button19.Text = "6"
        Me.Button19.UseVisualStyleBackColor = False
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button20.BackgroundImage = CType(resources.GetObject("Button20.BackgroundImage"), System.Drawing.Image)
        Me.Button20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button20.FlatAppearance.BorderSize = 0
        Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button20.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.ForeColor = System.Drawing.Color.Black
        Me.Button20.Location = New System.Drawing.Point(3, 168)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(80, 58)
        Me.Button20.TabIndex = 6
        Me.Button20.Tag = "btnColorGreen"
        Me.Button20.Text = "7"
        Me.Button20.UseVisualStyleBackColor = False
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button21.BackgroundImage = CType(resources.GetObject("Button21.BackgroundImage"), System.Drawing.Image)
        Me.Button21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button21.FlatAppearance.BorderSize = 0
        Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button21.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.ForeColor = System.Drawing.Color.Black
        Me.Button21.Location = New System.Drawing.Point(89, 168)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(80, 58)
        Me.Button21.TabIndex = 7
        Me.Button21.Tag = "btnColorGreen"
        Me.Button21.Text = "8"
        Me.Button21.UseVisualStyleBackColor = False
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button22.BackgroundImage = CType(resources.GetObject("Button22.BackgroundImage"), System.Drawing.Image)
        Me.Button22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button22.FlatAppearance.BorderSize = 0
        Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button22.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.ForeColor = System.Drawing.Color.Black
        Me.Button22.Location = New System.Drawing.Point(175, 168)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(80, 58)
        Me.Button22.TabIndex = 8
        Me.Button22.Tag = "btnColorGreen"
        Me.Button22.Text = "9"
        Me.Button22.UseVisualStyleBackColor = False
        '
        'Button23
        '
        Me.Button23.BackgroundImage = My.Resources.Resources.red_small1
        Me.Button23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button23.FlatAppearance.BorderSize = 0
        Me.Button23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button23.Location = New System.Drawing.Point(3, 232)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(80, 58)
        Me.Button23.TabIndex = 13
        Me.Button23.Tag = "btnColorRed"
        Me.Button23.Text = "Cancel"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button24.BackgroundImage = CType(resources.GetObject("Button24.BackgroundImage"), System.Drawing.Image)
        Me.Button24.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button24.FlatAppearance.BorderSize = 0
        Me.Button24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button24.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.ForeColor = System.Drawing.Color.Black
        Me.Button24.Location = New System.Drawing.Point(89, 232)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(80, 58)
        Me.Button24.TabIndex = 10
        Me.Button24.Tag = "btnColorGreen"
        Me.Button24.Text = "0"
        Me.Button24.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackgroundImage = My.Resources.Resources.red_small1
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button1.Location = New System.Drawing.Point(175, 232)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 58)
        Me.Button1.TabIndex = 17
        Me.Button1.Tag = "btnColorRed"
        Me.Button1.Text = "Clear"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnSubmit
        '
        Me.btnSubmit.BackColor = System.Drawing.Color.White
        Me.btnSubmit.BackgroundImage = My.Resources.Resources.submit
        Me.btnSubmit.FlatAppearance.BorderSize = 0
        Me.btnSubmit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSubmit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSubmit.ForeColor = System.Drawing.Color.White
        Me.btnSubmit.Location = New System.Drawing.Point(269, 115)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(100, 175)
        Me.btnSubmit.TabIndex = 15
        Me.btnSubmit.UseVisualStyleBackColor = False
        '
        'lblText
        '
        Me.lblText.BackColor = System.Drawing.Color.Transparent
        Me.lblText.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblText.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.lblText.Location = New System.Drawing.Point(12, 9)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(616, 33)
        Me.lblText.TabIndex = 26
        Me.lblText.Text = "Enter Order Number"
        Me.lblText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnRow1A
        '
        Me.btnRow1A.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow1A.BackgroundImage = CType(resources.GetObject("btnRow1A.BackgroundImage"), System.Drawing.Image)
        Me.btnRow1A.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow1A.FlatAppearance.BorderSize = 0
        Me.btnRow1A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow1A.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow1A.ForeColor = System.Drawing.Color.Black
        Me.btnRow1A.Location = New System.Drawing.Point(16, 45)
        Me.btnRow1A.Name = "btnRow1A"
        Me.btnRow1A.Size = New System.Drawing.Size(80, 39)
        Me.btnRow1A.TabIndex = 27
        Me.btnRow1A.Tag = "btnColorGreen"
        Me.btnRow1A.Text = "A"
        Me.btnRow1A.UseVisualStyleBackColor = False
        Me.btnRow1A.Visible = False
        '
        'btnRow1B
        '
        Me.btnRow1B.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow1B.BackgroundImage = CType(resources.GetObject("btnRow1B.BackgroundImage"), System.Drawing.Image)
        Me.btnRow1B.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow1B.FlatAppearance.BorderSize = 0
        Me.btnRow1B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow1B.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow1B.ForeColor = System.Drawing.Color.Black
        Me.btnRow1B.Location = New System.Drawing.Point(102, 45)
        Me.btnRow1B.Name = "btnRow1B"
        Me.btnRow1B.Size = New System.Drawing.Size(80, 39)
        Me.btnRow1B.TabIndex = 28
        Me.btnRow1B.Tag = "btnColorGreen"
        Me.btnRow1B.Text = "A"
        Me.btnRow1B.UseVisualStyleBackColor = False
        Me.btnRow1B.Visible = False
        '
        'btnRow1C
        '
        Me.btnRow1C.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow1C.BackgroundImage = CType(resources.GetObject("btnRow1C.BackgroundImage"), System.Drawing.Image)
        Me.btnRow1C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow1C.FlatAppearance.BorderSize = 0
        Me.btnRow1C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow1C.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow1C.ForeColor = System.Drawing.Color.Black
        Me.btnRow1C.Location = New System.Drawing.Point(188, 45)
        Me.btnRow1C.Name = "btnRow1C"
        Me.btnRow1C.Size = New System.Drawing.Size(80, 39)
        Me.btnRow1C.TabIndex = 29
        Me.btnRow1C.Tag = "btnColorGreen"
        Me.btnRow1C.Text = "A"
        Me.btnRow1C.UseVisualStyleBackColor = False
        Me.btnRow1C.Visible = False
        '
        'btnRow1D
        '
        Me.btnRow1D.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow1D.BackgroundImage = CType(resources.GetObject("btnRow1D.BackgroundImage"), System.Drawing.Image)
        Me.btnRow1D.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow1D.FlatAppearance.BorderSize = 0
        Me.btnRow1D.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow1D.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow1D.ForeColor = System.Drawing.Color.Black
        Me.btnRow1D.Location = New System.Drawing.Point(274, 45)
        Me.btnRow1D.Name = "btnRow1D"
        Me.btnRow1D.Size = New System.Drawing.Size(80, 39)
        Me.btnRow1D.TabIndex = 30
        Me.btnRow1D.Tag = "btnColorGreen"
        Me.btnRow1D.Text = "A"
        Me.btnRow1D.UseVisualStyleBackColor = False
        Me.btnRow1D.Visible = False
        '
        'btnRow1Z
        '
        Me.btnRow1Z.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow1Z.BackgroundImage = CType(resources.GetObject("btnRow1Z.BackgroundImage"), System.Drawing.Image)
        Me.btnRow1Z.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow1Z.FlatAppearance.BorderSize = 0
        Me.btnRow1Z.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow1Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow1Z.ForeColor = System.Drawing.Color.Black
        Me.btnRow1Z.Location = New System.Drawing.Point(498, 45)
        Me.btnRow1Z.Name = "btnRow1Z"
        Me.btnRow1Z.Size = New System.Drawing.Size(80, 39)
        Me.btnRow1Z.TabIndex = 31
        Me.btnRow1Z.Tag = "btnColorGreen"
        Me.btnRow1Z.Text = "A"
        Me.btnRow1Z.UseVisualStyleBackColor = False
        Me.btnRow1Z.Visible = False
        '
        'btnRow2Z
        '
        Me.btnRow2Z.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow2Z.BackgroundImage = CType(resources.GetObject("btnRow2Z.BackgroundImage"), System.Drawing.Image)
        Me.btnRow2Z.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow2Z.FlatAppearance.BorderSize = 0
        Me.btnRow2Z.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow2Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow2Z.ForeColor = System.Drawing.Color.Black
        Me.btnRow2Z.Location = New System.Drawing.Point(498, 90)
        Me.btnRow2Z.Name = "btnRow2Z"
        Me.btnRow2Z.Size = New System.Drawing.Size(80, 39)
        Me.btnRow2Z.TabIndex = 36
        Me.btnRow2Z.Tag = "btnColorGreen"
        Me.btnRow2Z.Text = "A"
        Me.btnRow2Z.UseVisualStyleBackColor = False
        Me.btnRow2Z.Visible = False
        '
        'btnRow2D
        '
        Me.btnRow2D.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow2D.BackgroundImage = CType(resources.GetObject("btnRow2D.BackgroundImage"), System.Drawing.Image)
        Me.btnRow2D.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow2D.FlatAppearance.BorderSize = 0
        Me.btnRow2D.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow2D.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow2D.ForeColor = System.Drawing.Color.Black
        Me.btnRow2D.Location = New System.Drawing.Point(274, 90)
        Me.btnRow2D.Name = "btnRow2D"
        Me.btnRow2D.Size = New System.Drawing.Size(80, 39)
        Me.btnRow2D.TabIndex = 35
        Me.btnRow2D.Tag = "btnColorGreen"
        Me.btnRow2D.Text = "A"
        Me.btnRow2D.UseVisualStyleBackColor = False
        Me.btnRow2D.Visible = False
        '
        'btnRow2C
        '
        Me.btnRow2C.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow2C.BackgroundImage = CType(resources.GetObject("btnRow2C.BackgroundImage"), System.Drawing.Image)
        Me.btnRow2C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow2C.FlatAppearance.BorderSize = 0
        Me.btnRow2C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow2C.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow2C.ForeColor = System.Drawing.Color.Black
        Me.btnRow2C.Location = New System.Drawing.Point(188, 90)
        Me.btnRow2C.Name = "btnRow2C"
        Me.btnRow2C.Size = New System.Drawing.Size(80, 39)
        Me.btnRow2C.TabIndex = 34
        Me.btnRow2C.Tag = "btnColorGreen"
        Me.btnRow2C.Text = "A"
        Me.btnRow2C.UseVisualStyleBackColor = False
        Me.btnRow2C.Visible = False
        '
        'btnRow2B
        '
        Me.btnRow2B.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow2B.BackgroundImage = CType(resources.GetObject("btnRow2B.BackgroundImage"), System.Drawing.Image)
        Me.btnRow2B.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow2B.FlatAppearance.BorderSize = 0
        Me.btnRow2B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow2B.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow2B.ForeColor = System.Drawing.Color.Black
        Me.btnRow2B.Location = New System.Drawing.Point(102, 90)
        Me.btnRow2B.Name = "btnRow2B"
        Me.btnRow2B.Size = New System.Drawing.Size(80, 39)
        Me.btnRow2B.TabIndex = 33
        Me.btnRow2B.Tag = "btnColorGreen"
        Me.btnRow2B.Text = "A"
        Me.btnRow2B.UseVisualStyleBackColor = False
        Me.btnRow2B.Visible = False
        '
        'btnRow2A
        '
        Me.btnRow2A.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow2A.BackgroundImage = CType(resources.GetObject("btnRow2A.BackgroundImage"), System.Drawing.Image)
        Me.btnRow2A.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow2A.FlatAppearance.BorderSize = 0
        Me.btnRow2A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow2A.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow2A.ForeColor = System.Drawing.Color.Black
        Me.btnRow2A.Location = New System.Drawing.Point(16, 90)
        Me.btnRow2A.Name = "btnRow2A"
        Me.btnRow2A.Size = New System.Drawing.Size(80, 39)
        Me.btnRow2A.TabIndex = 32
        Me.btnRow2A.Tag = "btnColorGreen"
        Me.btnRow2A.Text = "A"
        Me.btnRow2A.UseVisualStyleBackColor = False
        Me.btnRow2A.Visible = False
        '
        'btnRow3Z
        '
        Me.btnRow3Z.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow3Z.BackgroundImage = CType(resources.GetObject("btnRow3Z.BackgroundImage"), System.Drawing.Image)
        Me.btnRow3Z.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow3Z.FlatAppearance.BorderSize = 0
        Me.btnRow3Z.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow3Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow3Z.ForeColor = System.Drawing.Color.Black
        Me.btnRow3Z.Location = New System.Drawing.Point(498, 135)
        Me.btnRow3Z.Name = "btnRow3Z"
        Me.btnRow3Z.Size = New System.Drawing.Size(80, 39)
        Me.btnRow3Z.TabIndex = 41
        Me.btnRow3Z.Tag = "btnColorGreen"
        Me.btnRow3Z.Text = "A"
        Me.btnRow3Z.UseVisualStyleBackColor = False
        Me.btnRow3Z.Visible = False
        '
        'btnRow3D
        '
        Me.btnRow3D.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow3D.BackgroundImage = CType(resources.GetObject("btnRow3D.BackgroundImage"), System.Drawing.Image)
        Me.btnRow3D.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow3D.FlatAppearance.BorderSize = 0
        Me.btnRow3D.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow3D.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow3D.ForeColor = System.Drawing.Color.Black
        Me.btnRow3D.Location = New System.Drawing.Point(274, 135)
        Me.btnRow3D.Name = "btnRow3D"
        Me.btnRow3D.Size = New System.Drawing.Size(80, 39)
        Me.btnRow3D.TabIndex = 40
        Me.btnRow3D.Tag = "btnColorGreen"
        Me.btnRow3D.Text = "A"
        Me.btnRow3D.UseVisualStyleBackColor = False
        Me.btnRow3D.Visible = False
        '
        'btnRow3C
        '
        Me.btnRow3C.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow3C.BackgroundImage = CType(resources.GetObject("btnRow3C.BackgroundImage"), System.Drawing.Image)
        Me.btnRow3C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow3C.FlatAppearance.BorderSize = 0
        Me.btnRow3C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow3C.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow3C.ForeColor = System.Drawing.Color.Black
        Me.btnRow3C.Location = New System.Drawing.Point(188, 135)
        Me.btnRow3C.Name = "btnRow3C"
        Me.btnRow3C.Size = New System.Drawing.Size(80, 39)
        Me.btnRow3C.TabIndex = 39
        Me.btnRow3C.Tag = "btnColorGreen"
        Me.btnRow3C.Text = "A"
        Me.btnRow3C.UseVisualStyleBackColor = False
        Me.btnRow3C.Visible = False
        '
        'btnRow3B
        '
        Me.btnRow3B.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow3B.BackgroundImage = CType(resources.GetObject("btnRow3B.BackgroundImage"), System.Drawing.Image)
        Me.btnRow3B.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow3B.FlatAppearance.BorderSize = 0
        Me.btnRow3B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow3B.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow3B.ForeColor = System.Drawing.Color.Black
        Me.btnRow3B.Location = New System.Drawing.Point(102, 135)
        Me.btnRow3B.Name = "btnRow3B"
        Me.btnRow3B.Size = New System.Drawing.Size(80, 39)
        Me.btnRow3B.TabIndex = 38
        Me.btnRow3B.Tag = "btnColorGreen"
        Me.btnRow3B.Text = "A"
        Me.btnRow3B.UseVisualStyleBackColor = False
        Me.btnRow3B.Visible = False
        '
        'btnRow3A
        '
        Me.btnRow3A.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow3A.BackgroundImage = CType(resources.GetObject("btnRow3A.BackgroundImage"), System.Drawing.Image)
        Me.btnRow3A.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow3A.FlatAppearance.BorderSize = 0
        Me.btnRow3A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow3A.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow3A.ForeColor = System.Drawing.Color.Black
        Me.btnRow3A.Location = New System.Drawing.Point(16, 135)
        Me.btnRow3A.Name = "btnRow3A"
        Me.btnRow3A.Size = New System.Drawing.Size(80, 39)
        Me.btnRow3A.TabIndex = 37
        Me.btnRow3A.Tag = "btnColorGreen"
        Me.btnRow3A.Text = "A"
        Me.btnRow3A.UseVisualStyleBackColor = False
        Me.btnRow3A.Visible = False
        '
        'btnRow4Z
        '
        Me.btnRow4Z.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow4Z.BackgroundImage = CType(resources.GetObject("btnRow4Z.BackgroundImage"), System.Drawing.Image)
        Me.btnRow4Z.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow4Z.FlatAppearance.BorderSize = 0
        Me.btnRow4Z.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow4Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow4Z.ForeColor = System.Drawing.Color.Black
        Me.btnRow4Z.Location = New System.Drawing.Point(498, 180)
        Me.btnRow4Z.Name = "btnRow4Z"
        Me.btnRow4Z.Size = New System.Drawing.Size(80, 39)
        Me.btnRow4Z.TabIndex = 46
        Me.btnRow4Z.Tag = "btnColorGreen"
        Me.btnRow4Z.Text = "A"
        Me.btnRow4Z.UseVisualStyleBackColor = False
        Me.btnRow4Z.Visible = False
        '
        'btnRow4D
        '
        Me.btnRow4D.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow4D.BackgroundImage = CType(resources.GetObject("btnRow4D.BackgroundImage"), System.Drawing.Image)
        Me.btnRow4D.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow4D.FlatAppearance.BorderSize = 0
        Me.btnRow4D.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow4D.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow4D.ForeColor = System.Drawing.Color.Black
        Me.btnRow4D.Location = New System.Drawing.Point(274, 180)
        Me.btnRow4D.Name = "btnRow4D"
        Me.btnRow4D.Size = New System.Drawing.Size(80, 39)
        Me.btnRow4D.TabIndex = 45
        Me.btnRow4D.Tag = "btnColorGreen"
        Me.btnRow4D.Text = "A"
        Me.btnRow4D.UseVisualStyleBackColor = False
        Me.btnRow4D.Visible = False
        '
        'btnRow4C
        '
        Me.btnRow4C.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow4C.BackgroundImage = CType(resources.GetObject("btnRow4C.BackgroundImage"), System.Drawing.Image)
        Me.btnRow4C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow4C.FlatAppearance.BorderSize = 0
        Me.btnRow4C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow4C.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow4C.ForeColor = System.Drawing.Color.Black
        Me.btnRow4C.Location = New System.Drawing.Point(188, 180)
        Me.btnRow4C.Name = "btnRow4C"
        Me.btnRow4C.Size = New System.Drawing.Size(80, 39)
        Me.btnRow4C.TabIndex = 44
        Me.btnRow4C.Tag = "btnColorGreen"
        Me.btnRow4C.Text = "A"
        Me.btnRow4C.UseVisualStyleBackColor = False
        Me.btnRow4C.Visible = False
        '
        'btnRow4B
        '
        Me.btnRow4B.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow4B.BackgroundImage = CType(resources.GetObject("btnRow4B.BackgroundImage"), System.Drawing.Image)
        Me.btnRow4B.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow4B.FlatAppearance.BorderSize = 0
        Me.btnRow4B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow4B.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow4B.ForeColor = System.Drawing.Color.Black
        Me.btnRow4B.Location = New System.Drawing.Point(102, 180)
        Me.btnRow4B.Name = "btnRow4B"
        Me.btnRow4B.Size = New System.Drawing.Size(80, 39)
        Me.btnRow4B.TabIndex = 43
        Me.btnRow4B.Tag = "btnColorGreen"
        Me.btnRow4B.Text = "A"
        Me.btnRow4B.UseVisualStyleBackColor = False
        Me.btnRow4B.Visible = False
        '
        'btnRow4A
        '
        Me.btnRow4A.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow4A.BackgroundImage = CType(resources.GetObject("btnRow4A.BackgroundImage"), System.Drawing.Image)
        Me.btnRow4A.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow4A.FlatAppearance.BorderSize = 0
        Me.btnRow4A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow4A.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow4A.ForeColor = System.Drawing.Color.Black
        Me.btnRow4A.Location = New System.Drawing.Point(16, 180)
        Me.btnRow4A.Name = "btnRow4A"
        Me.btnRow4A.Size = New System.Drawing.Size(80, 39)
        Me.btnRow4A.TabIndex = 42
        Me.btnRow4A.Tag = "btnColorGreen"
        Me.btnRow4A.Text = "A"
        Me.btnRow4A.UseVisualStyleBackColor = False
        Me.btnRow4A.Visible = False
        '
        'btnRow5Z
        '
        Me.btnRow5Z.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow5Z.BackgroundImage = CType(resources.GetObject("btnRow5Z.BackgroundImage"), System.Drawing.Image)
        Me.btnRow5Z.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow5Z.FlatAppearance.BorderSize = 0
        Me.btnRow5Z.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow5Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow5Z.ForeColor = System.Drawing.Color.Black
        Me.btnRow5Z.Location = New System.Drawing.Point(498, 225)
        Me.btnRow5Z.Name = "btnRow5Z"
        Me.btnRow5Z.Size = New System.Drawing.Size(80, 39)
        Me.btnRow5Z.TabIndex = 51
        Me.btnRow5Z.Tag = "btnColorGreen"
        Me.btnRow5Z.Text = "A"
        Me.btnRow5Z.UseVisualStyleBackColor = False
        Me.btnRow5Z.Visible = False
        '
        'btnRow5D
        '
        Me.btnRow5D.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow5D.BackgroundImage = CType(resources.GetObject("btnRow5D.BackgroundImage"), System.Drawing.Image)
        Me.btnRow5D.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow5D.FlatAppearance.BorderSize = 0
        Me.btnRow5D.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow5D.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow5D.ForeColor = System.Drawing.Color.Black
        Me.btnRow5D.Location = New System.Drawing.Point(274, 225)
        Me.btnRow5D.Name = "btnRow5D"
        Me.btnRow5D.Size = New System.Drawing.Size(80, 39)
        Me.btnRow5D.TabIndex = 50
        Me.btnRow5D.Tag = "btnColorGreen"
        Me.btnRow5D.Text = "A"
        Me.btnRow5D.UseVisualStyleBackColor = False
        Me.btnRow5D.Visible = False
        '
        'btnRow5C
        '
        Me.btnRow5C.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow5C.BackgroundImage = CType(resources.GetObject("btnRow5C.BackgroundImage"), System.Drawing.Image)
        Me.btnRow5C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow5C.FlatAppearance.BorderSize = 0
        Me.btnRow5C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow5C.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow5C.ForeColor = System.Drawing.Color.Black
        Me.btnRow5C.Location = New System.Drawing.Point(188, 225)
        Me.btnRow5C.Name = "btnRow5C"
        Me.btnRow5C.Size = New System.Drawing.Size(80, 39)
        Me.btnRow5C.TabIndex = 49
        Me.btnRow5C.Tag = "btnColorGreen"
        Me.btnRow5C.Text = "A"
        Me.btnRow5C.UseVisualStyleBackColor = False
        Me.btnRow5C.Visible = False
        '
        'btnRow5B
        '
        Me.btnRow5B.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow5B.BackgroundImage = CType(resources.GetObject("btnRow5B.BackgroundImage"), System.Drawing.Image)
        Me.btnRow5B.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow5B.FlatAppearance.BorderSize = 0
        Me.btnRow5B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow5B.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow5B.ForeColor = System.Drawing.Color.Black
        Me.btnRow5B.Location = New System.Drawing.Point(102, 225)
        Me.btnRow5B.Name = "btnRow5B"
        Me.btnRow5B.Size = New System.Drawing.Size(80, 39)
        Me.btnRow5B.TabIndex = 48
        Me.btnRow5B.Tag = "btnColorGreen"
        Me.btnRow5B.Text = "A"
        Me.btnRow5B.UseVisualStyleBackColor = False
        Me.btnRow5B.Visible = False
        '
        'btnRow5A
        '
        Me.btnRow5A.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRow5A.BackgroundImage = CType(resources.GetObject("btnRow5A.BackgroundImage"), System.Drawing.Image)
        Me.btnRow5A.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow5A.FlatAppearance.BorderSize = 0
        Me.btnRow5A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow5A.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow5A.ForeColor = System.Drawing.Color.Black
        Me.btnRow5A.Location = New System.Drawing.Point(16, 225)
        Me.btnRow5A.Name = "btnRow5A"
        Me.btnRow5A.Size = New System.Drawing.Size(80, 39)
        Me.btnRow5A.TabIndex = 47
        Me.btnRow5A.Tag = "btnColorGreen"
        Me.btnRow5A.Text = "A"
        Me.btnRow5A.UseVisualStyleBackColor = False
        Me.btnRow5A.Visible = False
        '
        'btnRow1X
        '
        Me.btnRow1X.BackColor = System.Drawing.Color.Transparent
        Me.btnRow1X.BackgroundImage = CType(resources.GetObject("btnRow1X.BackgroundImage"), System.Drawing.Image)
        Me.btnRow1X.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow1X.FlatAppearance.BorderSize = 0
        Me.btnRow1X.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow1X.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow1X.ForeColor = System.Drawing.Color.Black
        Me.btnRow1X.Location = New System.Drawing.Point(584, 44)
        Me.btnRow1X.Name = "btnRow1X"
        Me.btnRow1X.Size = New System.Drawing.Size(40, 40)
        Me.btnRow1X.TabIndex = 52
        Me.btnRow1X.Tag = "A"
        Me.btnRow1X.UseVisualStyleBackColor = False
        Me.btnRow1X.Visible = False
        '
        'btnRow2X
        '
        Me.btnRow2X.BackColor = System.Drawing.Color.Transparent
        Me.btnRow2X.BackgroundImage = CType(resources.GetObject("btnRow2X.BackgroundImage"), System.Drawing.Image)
        Me.btnRow2X.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow2X.FlatAppearance.BorderSize = 0
        Me.btnRow2X.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow2X.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow2X.ForeColor = System.Drawing.Color.Black
        Me.btnRow2X.Location = New System.Drawing.Point(584, 89)
        Me.btnRow2X.Name = "btnRow2X"
        Me.btnRow2X.Size = New System.Drawing.Size(40, 40)
        Me.btnRow2X.TabIndex = 53
        Me.btnRow2X.Tag = "A"
        Me.btnRow2X.UseVisualStyleBackColor = False
        Me.btnRow2X.Visible = False
        '
        'btnRow3X
        '
        Me.btnRow3X.BackColor = System.Drawing.Color.Transparent
        Me.btnRow3X.BackgroundImage = CType(resources.GetObject("btnRow3X.BackgroundImage"), System.Drawing.Image)
        Me.btnRow3X.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow3X.FlatAppearance.BorderSize = 0
        Me.btnRow3X.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow3X.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow3X.ForeColor = System.Drawing.Color.Black
        Me.btnRow3X.Location = New System.Drawing.Point(584, 134)
        Me.btnRow3X.Name = "btnRow3X"
        Me.btnRow3X.Size = New System.Drawing.Size(40, 40)
        Me.btnRow3X.TabIndex = 54
        Me.btnRow3X.Tag = "A"
        Me.btnRow3X.UseVisualStyleBackColor = False
        Me.btnRow3X.Visible = False
        '
        'btnRow4X
        '
        Me.btnRow4X.BackColor = System.Drawing.Color.Transparent
        Me.btnRow4X.BackgroundImage = CType(resources.GetObject("btnRow4X.BackgroundImage"), System.Drawing.Image)
        Me.btnRow4X.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow4X.FlatAppearance.BorderSize = 0
        Me.btnRow4X.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow4X.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow4X.ForeColor = System.Drawing.Color.Black
        Me.btnRow4X.Location = New System.Drawing.Point(584, 179)
        Me.btnRow4X.Name = "btnRow4X"
        Me.btnRow4X.Size = New System.Drawing.Size(40, 40)
        Me.btnRow4X.TabIndex = 55
        Me.btnRow4X.Tag = "A"
        Me.btnRow4X.UseVisualStyleBackColor = False
        Me.btnRow4X.Visible = False
        '
        'btnRow5X
        '
        Me.btnRow5X.BackColor = System.Drawing.Color.Transparent
        Me.btnRow5X.BackgroundImage = CType(resources.GetObject("btnRow5X.BackgroundImage"), System.Drawing.Image)
        Me.btnRow5X.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRow5X.FlatAppearance.BorderSize = 0
        Me.btnRow5X.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRow5X.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow5X.ForeColor = System.Drawing.Color.Black
        Me.btnRow5X.Location = New System.Drawing.Point(584, 224)
        Me.btnRow5X.Name = "btnRow5X"
        Me.btnRow5X.Size = New System.Drawing.Size(40, 40)
        Me.btnRow5X.TabIndex = 56
        Me.btnRow5X.Tag = "A"
        Me.btnRow5X.UseVisualStyleBackColor = False
        Me.btnRow5X.Visible = False
        '
        'frmOrderNumSeq
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Yellow
        Me.BackgroundImage = My.Resources.Resources.background_640x480
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(640, 593)
        Me.Controls.Add(Me.btnRow5X)
        Me.Controls.Add(Me.btnRow4X)
        Me.Controls.Add(Me.btnRow3X)
        Me.Controls.Add(Me.btnRow2X)
        Me.Controls.Add(Me.btnRow1X)
        Me.Controls.Add(Me.btnRow5Z)
        Me.Controls.Add(Me.btnRow5D)
        Me.Controls.Add(Me.btnRow5C)
        Me.Controls.Add(Me.btnRow5B)
        Me.Controls.Add(Me.btnRow5A)
        Me.Controls.Add(Me.btnRow4Z)
        Me.Controls.Add(Me.btnRow4D)
        Me.Controls.Add(Me.btnRow4C)
        Me.Controls.Add(Me.btnRow4B)
        Me.Controls.Add(Me.btnRow4A)
        Me.Controls.Add(Me.btnRow3Z)
        Me.Controls.Add(Me.btnRow3D)
        Me.Controls.Add(Me.btnRow3C)
        Me.Controls.Add(Me.btnRow3B)
        Me.Controls.Add(Me.btnRow3A)
        Me.Controls.Add(Me.btnRow2Z)
        Me.Controls.Add(Me.btnRow2D)
        Me.Controls.Add(Me.btnRow2C)
        Me.Controls.Add(Me.btnRow2B)
        Me.Controls.Add(Me.btnRow2A)
        Me.Controls.Add(Me.btnRow1Z)
        Me.Controls.Add(Me.btnRow1D)
        Me.Controls.Add(Me.btnRow1C)
        Me.Controls.Add(Me.btnRow1B)
        Me.Controls.Add(Me.btnRow1A)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.pnlPassword)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmOrderNumSeq"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmOrderNumSeq"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Yellow
        Me.pnlPassword.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlPassword As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents txtInput2 As System.Windows.Forms.TextBox
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnSubmit As System.Windows.Forms.Button
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents btnRow1A As System.Windows.Forms.Button
    Friend WithEvents btnRow1B As System.Windows.Forms.Button
    Friend WithEvents btnRow1C As System.Windows.Forms.Button
    Friend WithEvents btnRow1D As System.Windows.Forms.Button
    Friend WithEvents btnRow1Z As System.Windows.Forms.Button
    Friend WithEvents btnRow2Z As System.Windows.Forms.Button
    Friend WithEvents btnRow2D As System.Windows.Forms.Button
    Friend WithEvents btnRow2C As System.Windows.Forms.Button
    Friend WithEvents btnRow2B As System.Windows.Forms.Button
    Friend WithEvents btnRow2A As System.Windows.Forms.Button
    Friend WithEvents btnRow3Z As System.Windows.Forms.Button
    Friend WithEvents btnRow3D As System.Windows.Forms.Button
    Friend WithEvents btnRow3C As System.Windows.Forms.Button
    Friend WithEvents btnRow3B As System.Windows.Forms.Button
    Friend WithEvents btnRow3A As System.Windows.Forms.Button
    Friend WithEvents btnRow4Z As System.Windows.Forms.Button
    Friend WithEvents btnRow4D As System.Windows.Forms.Button
    Friend WithEvents btnRow4C As System.Windows.Forms.Button
    Friend WithEvents btnRow4B As System.Windows.Forms.Button
    Friend WithEvents btnRow4A As System.Windows.Forms.Button
    Friend WithEvents btnRow5Z As System.Windows.Forms.Button
    Friend WithEvents btnRow5D As System.Windows.Forms.Button
    Friend WithEvents btnRow5C As System.Windows.Forms.Button
    Friend WithEvents btnRow5B As System.Windows.Forms.Button
    Friend WithEvents btnRow5A As System.Windows.Forms.Button
    Friend WithEvents Button38 As System.Windows.Forms.Button
    Friend WithEvents btnRow1X As System.Windows.Forms.Button
    Friend WithEvents btnRow2X As System.Windows.Forms.Button
    Friend WithEvents btnRow3X As System.Windows.Forms.Button
    Friend WithEvents btnRow4X As System.Windows.Forms.Button
    Friend WithEvents btnRow5X As System.Windows.Forms.Button
End Class
