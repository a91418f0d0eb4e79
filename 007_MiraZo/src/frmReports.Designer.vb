<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReports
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReports))
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.c = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.pnlSales = New System.Windows.Forms.FlowLayoutPanel
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.pnlEmployee = New System.Windows.Forms.FlowLayoutPanel
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button21 = New System.Windows.Forms.Button
        Me.Button22 = New System.Windows.Forms.Button
        Me.Button23 = New System.Windows.Forms.Button
        Me.Button24 = New System.Windows.Forms.Button
        Me.Button25 = New System.Windows.Forms.Button
        Me.Button26 = New System.Windows.Forms.Button
        Me.Button27 = New System.Windows.Forms.Button
        Me.pnlCustomer = New System.Windows.Forms.FlowLayoutPanel
        Me.Button31 = New System.Windows.Forms.Button
        Me.Button32 = New System.Windows.Forms.Button
        Me.Button33 = New System.Windows.Forms.Button
        Me.pnlInv = New System.Windows.Forms.FlowLayoutPanel
        Me.Button43 = New System.Windows.Forms.Button
        Me.Button44 = New System.Windows.Forms.Button
        Me.Button45 = New System.Windows.Forms.Button
        Me.Button46 = New System.Windows.Forms.Button
        Me.Button47 = New System.Windows.Forms.Button
        Me.pnlPromo = New System.Windows.Forms.FlowLayoutPanel
        Me.Button55 = New System.Windows.Forms.Button
        Me.pnlMenu = New System.Windows.Forms.FlowLayoutPanel
        Me.Button67 = New System.Windows.Forms.Button
        Me.Button68 = New System.Windows.Forms.Button
        Me.Button69 = New System.Windows.Forms.Button
        Me.Button70 = New System.Windows.Forms.Button
        Me.pnlSales.SuspendLayout()
        Me.pnlEmployee.SuspendLayout()
        Me.pnlCustomer.SuspendLayout()
        Me.pnlInv.SuspendLayout()
        Me.pnlPromo.SuspendLayout()
        Me.pnlMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(12, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(776, 33)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "Reports"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.menu_green
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(685, 510)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 75)
        Me.Button3.TabIndex = 42
        Me.Button3.Tag = "btnColorGreen"
        Me.Button3.Text = "Done"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'c
        '
        Me.c.BackColor = System.Drawing.Color.Transparent
        Me.c.BackgroundImage = My.Resources.Resources.menu_brown
        Me.c.FlatAppearance.BorderSize = 0
        Me.c.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.c.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c.Location = New System.Drawing.Point(18, 67)
        Me.c.Name = "c"
        Me.c.Size = New System.Drawing.Size(100, 75)
        Me.c.TabIndex = 43
        Me.c.Tag = "btnColorGray"
        Me.c.Text = "Sales Reports"
        Me.c.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.menu_brown
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(124, 67)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 75)
        Me.Button2.TabIndex = 44
        Me.Button2.Tag = "btnColorGray"
        Me.Button2.Text = "Employee Reports"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.BackgroundImage = My.Resources.Resources.menu_brown
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(230, 67)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(100, 75)
        Me.Button4.TabIndex = 45
        Me.Button4.Tag = "btnColorGray"
        Me.Button4.Text = "Inventory Reports"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = My.Resources.Resources.menu_brown
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(336, 67)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(100, 75)
        Me.Button5.TabIndex = 46
        Me.Button5.Tag = "btnColorGray"
        Me.Button5.Text = "Customer Reports"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.BackgroundImage = My.Resources.Resources.menu_brown
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(442, 67)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(100, 75)
        Me.Button6.TabIndex = 47
        Me.Button6.Tag = "btnColorGray"
        Me.Button6.Text = "Promo Reports"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.BackgroundImage = My.Resources.Resources.menu_brown
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(548, 67)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(100, 75)
        Me.Button7.TabIndex = 48
        Me.Button7.Tag = "btnColorGray"
        Me.Button7.Text = "Menu Reports"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'pnlSales
        '
        Me.pnlSales.BackColor = System.Drawing.Color.White
        Me.pnlSales.Controls.Add(Me.Button1)
        Me.pnlSales.Controls.Add(Me.Button8)
        Me.pnlSales.Controls.Add(Me.Button9)
        Me.pnlSales.Controls.Add(Me.Button10)
        Me.pnlSales.Controls.Add(Me.Button11)
        Me.pnlSales.Controls.Add(Me.Button12)
        Me.pnlSales.Controls.Add(Me.Button13)
        Me.pnlSales.Controls.Add(Me.Button14)
        Me.pnlSales.Controls.Add(Me.Button15)
        Me.pnlSales.Controls.Add(Me.Button17)
        Me.pnlSales.Controls.Add(Me.Button18)
        Me.pnlSales.Location = New System.Drawing.Point(18, 148)
        Me.pnlSales.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlSales.Name = "pnlSales"
        Me.pnlSales.Size = New System.Drawing.Size(767, 356)
        Me.pnlSales.TabIndex = 49
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(3, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 75)
        Me.Button1.TabIndex = 44
        Me.Button1.Tag = "btnColorBlue"
        Me.Button1.Text = "Daily Transaction"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Transparent
        Me.Button8.BackgroundImage = CType(resources.GetObject("Button8.BackgroundImage"), System.Drawing.Image)
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(109, 3)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(100, 75)
        Me.Button8.TabIndex = 45
        Me.Button8.Tag = "btnColorBlue"
        Me.Button8.Text = "Hourly Sales (Time Entered)"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Transparent
        Me.Button9.BackgroundImage = CType(resources.GetObject("Button9.BackgroundImage"), System.Drawing.Image)
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(215, 3)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(100, 75)
        Me.Button9.TabIndex = 46
        Me.Button9.Tag = "btnColorBlue"
        Me.Button9.Text = "Hourly Sales (Time Completed)"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Transparent
        Me.Button10.BackgroundImage = CType(resources.GetObject("Button10.BackgroundImage"), System.Drawing.Image)
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(321, 3)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(100, 75)
        Me.Button10.TabIndex = 47
        Me.Button10.Tag = "btnColorBlue"
        Me.Button10.Text = "Hourly Transaction"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Transparent
        Me.Button11.BackgroundImage = CType(resources.GetObject("Button11.BackgroundImage"), System.Drawing.Image)
        Me.Button11.FlatAppearance.BorderSize = 0
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(427, 3)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(100, 75)
        Me.Button11.TabIndex = 48
        Me.Button11.Tag = "btnColorBlue"
        Me.Button11.Text = "Transactions"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.Transparent
        Me.Button12.BackgroundImage = CType(resources.GetObject("Button12.BackgroundImage"), System.Drawing.Image)
        Me.Button12.FlatAppearance.BorderSize = 0
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Location = New System.Drawing.Point(533, 3)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(100, 75)
        Me.Button12.TabIndex = 49
        Me.Button12.Tag = "btnColorBlue"
        Me.Button12.Text = "Terminal Performance"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.Transparent
        Me.Button13.BackgroundImage = CType(resources.GetObject("Button13.BackgroundImage"), System.Drawing.Image)
        Me.Button13.FlatAppearance.BorderSize = 0
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.Location = New System.Drawing.Point(639, 3)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(100, 75)
        Me.Button13.TabIndex = 50
        Me.Button13.Tag = "btnColorBlue"
        Me.Button13.Text = "Table Performance"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.Transparent
        Me.Button14.BackgroundImage = CType(resources.GetObject("Button14.BackgroundImage"), System.Drawing.Image)
        Me.Button14.FlatAppearance.BorderSize = 0
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(3, 84)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(100, 75)
        Me.Button14.TabIndex = 51
        Me.Button14.Tag = "btnColorBlue"
        Me.Button14.Text = "Item Performance"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.Transparent
        Me.Button15.BackgroundImage = CType(resources.GetObject("Button15.BackgroundImage"), System.Drawing.Image)
        Me.Button15.FlatAppearance.BorderSize = 0
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.Location = New System.Drawing.Point(109, 84)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(100, 75)
        Me.Button15.TabIndex = 52
        Me.Button15.Tag = "btnColorBlue"
        Me.Button15.Text = "Menu Category"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.Transparent
        Me.Button17.BackgroundImage = CType(resources.GetObject("Button17.BackgroundImage"), System.Drawing.Image)
        Me.Button17.FlatAppearance.BorderSize = 0
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.Location = New System.Drawing.Point(215, 84)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(100, 75)
        Me.Button17.TabIndex = 54
        Me.Button17.Tag = "btnColorBlue"
        Me.Button17.Text = "Credit Card Detail"
        Me.Button17.UseVisualStyleBackColor = False
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.Transparent
        Me.Button18.BackgroundImage = CType(resources.GetObject("Button18.BackgroundImage"), System.Drawing.Image)
        Me.Button18.FlatAppearance.BorderSize = 0
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.Location = New System.Drawing.Point(321, 84)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(100, 75)
        Me.Button18.TabIndex = 55
        Me.Button18.Tag = "btnColorBlue"
        Me.Button18.Text = "Operations"
        Me.Button18.UseVisualStyleBackColor = False
        '
        'pnlEmployee
        '
        Me.pnlEmployee.BackColor = System.Drawing.Color.White
        Me.pnlEmployee.Controls.Add(Me.Button19)
        Me.pnlEmployee.Controls.Add(Me.Button20)
        Me.pnlEmployee.Controls.Add(Me.Button21)
        Me.pnlEmployee.Controls.Add(Me.Button22)
        Me.pnlEmployee.Controls.Add(Me.Button23)
        Me.pnlEmployee.Controls.Add(Me.Button24)
        Me.pnlEmployee.Controls.Add(Me.Button25)
        Me.pnlEmployee.Controls.Add(Me.Button26)
        Me.pnlEmployee.Controls.Add(Me.Button27)
        Me.pnlEmployee.Location = New System.Drawing.Point(18, 148)
        Me.pnlEmployee.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlEmployee.Name = "pnlEmployee"
        Me.pnlEmployee.Size = New System.Drawing.Size(767, 356)
        Me.pnlEmployee.TabIndex = 50
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.Transparent
        Me.Button19.BackgroundImage = CType(resources.GetObject("Button19.BackgroundImage"), System.Drawing.Image)
        Me.Button19.FlatAppearance.BorderSize = 0
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.Location = New System.Drawing.Point(3, 3)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(100, 75)
        Me.Button19.TabIndex = 44
        Me.Button19.Tag = "btnColorBlue"
        Me.Button19.Text = "Employee Hours"
        Me.Button19.UseVisualStyleBackColor = False
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.Color.Transparent
        Me.Button20.BackgroundImage = CType(resources.GetObject("Button20.BackgroundImage"), System.Drawing.Image)
        Me.Button20.FlatAppearance.BorderSize = 0
        Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.Location = New System.Drawing.Point(109, 3)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(100, 75)
        Me.Button20.TabIndex = 45
        Me.Button20.Tag = "btnColorBlue"
        Me.Button20.Text = "Payroll"
        Me.Button20.UseVisualStyleBackColor = False
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.Color.Transparent
        Me.Button21.BackgroundImage = CType(resources.GetObject("Button21.BackgroundImage"), System.Drawing.Image)
        Me.Button21.FlatAppearance.BorderSize = 0
        Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.Location = New System.Drawing.Point(215, 3)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(100, 75)
        Me.Button21.TabIndex = 46
        Me.Button21.Tag = "btnColorBlue"
        Me.Button21.Text = "Payroll Income"
        Me.Button21.UseVisualStyleBackColor = False
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.Transparent
        Me.Button22.BackgroundImage = CType(resources.GetObject("Button22.BackgroundImage"), System.Drawing.Image)
        Me.Button22.FlatAppearance.BorderSize = 0
        Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.Location = New System.Drawing.Point(321, 3)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(100, 75)
        Me.Button22.TabIndex = 47
        Me.Button22.Tag = "btnColorBlue"
        Me.Button22.Text = "Claimed Tips"
        Me.Button22.UseVisualStyleBackColor = False
        '
        'Button23
        '
        Me.Button23.BackColor = System.Drawing.Color.Transparent
        Me.Button23.BackgroundImage = CType(resources.GetObject("Button23.BackgroundImage"), System.Drawing.Image)
        Me.Button23.FlatAppearance.BorderSize = 0
        Me.Button23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.Location = New System.Drawing.Point(427, 3)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(100, 75)
        Me.Button23.TabIndex = 48
        Me.Button23.Tag = "btnColorBlue"
        Me.Button23.Text = "Credit Tips"
        Me.Button23.UseVisualStyleBackColor = False
        '
        'Button24
        '
        Me.Button24.BackColor = System.Drawing.Color.Transparent
        Me.Button24.BackgroundImage = CType(resources.GetObject("Button24.BackgroundImage"), System.Drawing.Image)
        Me.Button24.FlatAppearance.BorderSize = 0
        Me.Button24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.Location = New System.Drawing.Point(533, 3)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(100, 75)
        Me.Button24.TabIndex = 49
        Me.Button24.Tag = "btnColorBlue"
        Me.Button24.Text = "Post Send Detail"
        Me.Button24.UseVisualStyleBackColor = False
        '
        'Button25
        '
        Me.Button25.BackColor = System.Drawing.Color.Transparent
        Me.Button25.BackgroundImage = CType(resources.GetObject("Button25.BackgroundImage"), System.Drawing.Image)
        Me.Button25.FlatAppearance.BorderSize = 0
        Me.Button25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button25.Location = New System.Drawing.Point(639, 3)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(100, 75)
        Me.Button25.TabIndex = 50
        Me.Button25.Tag = "btnColorBlue"
        Me.Button25.Text = "Pre Send Detail"
        Me.Button25.UseVisualStyleBackColor = False
        '
        'Button26
        '
        Me.Button26.BackColor = System.Drawing.Color.Transparent
        Me.Button26.BackgroundImage = CType(resources.GetObject("Button26.BackgroundImage"), System.Drawing.Image)
        Me.Button26.FlatAppearance.BorderSize = 0
        Me.Button26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button26.Location = New System.Drawing.Point(3, 84)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(100, 75)
        Me.Button26.TabIndex = 51
        Me.Button26.Tag = "btnColorBlue"
        Me.Button26.Text = "Employee Performance"
        Me.Button26.UseVisualStyleBackColor = False
        '
        'Button27
        '
        Me.Button27.BackColor = System.Drawing.Color.Transparent
        Me.Button27.BackgroundImage = CType(resources.GetObject("Button27.BackgroundImage"), System.Drawing.Image)
        Me.Button27.FlatAppearance.BorderSize = 0
        Me.Button27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button27.Location = New System.Drawing.Point(109, 84)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(100, 75)
        Me.Button27.TabIndex = 52
        Me.Button27.Tag = "btnColorBlue"
        Me.Button27.Text = "Manager Performance"
        Me.Button27.UseVisualStyleBackColor = False
        '
        'pnlCustomer
        '
        Me.pnlCustomer.BackColor = System.Drawing.Color.White
        Me.pnlCustomer.Controls.Add(Me.Button31)
        Me.pnlCustomer.Controls.Add(Me.Button32)
        Me.pnlCustomer.Controls.Add(Me.Button33)
        Me.pnlCustomer.Location = New System.Drawing.Point(18, 148)
        Me.pnlCustomer.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlCustomer.Name = "pnlCustomer"
        Me.pnlCustomer.Size = New System.Drawing.Size(767, 356)
        Me.pnlCustomer.TabIndex = 51
        '
        'Button31
        '
        Me.Button31.BackColor = System.Drawing.Color.Transparent
        Me.Button31.BackgroundImage = CType(resources.GetObject("Button31.BackgroundImage"), System.Drawing.Image)
        Me.Button31.FlatAppearance.BorderSize = 0
        Me.Button31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button31.Location = New System.Drawing.Point(3, 3)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(100, 75)
        Me.Button31.TabIndex = 44
        Me.Button31.Tag = "btnColorBlue"
        Me.Button31.Text = "Customer Loyalty"
        Me.Button31.UseVisualStyleBackColor = False
        '
        'Button32
        '
        Me.Button32.BackColor = System.Drawing.Color.Transparent
        Me.Button32.BackgroundImage = CType(resources.GetObject("Button32.BackgroundImage"), System.Drawing.Image)
        Me.Button32.FlatAppearance.BorderSize = 0
        Me.Button32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button32.Location = New System.Drawing.Point(109, 3)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(100, 75)
        Me.Button32.TabIndex = 45
        Me.Button32.Tag = "btnColorBlue"
        Me.Button32.Text = "Customer Performance"
        Me.Button32.UseVisualStyleBackColor = False
        '
        'Button33
        '
        Me.Button33.BackColor = System.Drawing.Color.Transparent
        Me.Button33.BackgroundImage = CType(resources.GetObject("Button33.BackgroundImage"), System.Drawing.Image)
        Me.Button33.FlatAppearance.BorderSize = 0
        Me.Button33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button33.Location = New System.Drawing.Point(215, 3)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(100, 75)
        Me.Button33.TabIndex = 46
        Me.Button33.Tag = "btnColorBlue"
        Me.Button33.Text = "Cutomer Registration"
        Me.Button33.UseVisualStyleBackColor = False
        '
        'pnlInv
        '
        Me.pnlInv.BackColor = System.Drawing.Color.White
        Me.pnlInv.Controls.Add(Me.Button43)
        Me.pnlInv.Controls.Add(Me.Button44)
        Me.pnlInv.Controls.Add(Me.Button45)
        Me.pnlInv.Controls.Add(Me.Button46)
        Me.pnlInv.Controls.Add(Me.Button47)
        Me.pnlInv.Location = New System.Drawing.Point(18, 148)
        Me.pnlInv.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlInv.Name = "pnlInv"
        Me.pnlInv.Size = New System.Drawing.Size(767, 356)
        Me.pnlInv.TabIndex = 52
        '
        'Button43
        '
        Me.Button43.BackColor = System.Drawing.Color.Transparent
        Me.Button43.BackgroundImage = CType(resources.GetObject("Button43.BackgroundImage"), System.Drawing.Image)
        Me.Button43.FlatAppearance.BorderSize = 0
        Me.Button43.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button43.Location = New System.Drawing.Point(3, 3)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(100, 75)
        Me.Button43.TabIndex = 44
        Me.Button43.Tag = "btnColorBlue"
        Me.Button43.Text = "Current Market Value"
        Me.Button43.UseVisualStyleBackColor = False
        '
        'Button44
        '
        Me.Button44.BackColor = System.Drawing.Color.Transparent
        Me.Button44.BackgroundImage = CType(resources.GetObject("Button44.BackgroundImage"), System.Drawing.Image)
        Me.Button44.FlatAppearance.BorderSize = 0
        Me.Button44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button44.Location = New System.Drawing.Point(109, 3)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(100, 75)
        Me.Button44.TabIndex = 45
        Me.Button44.Tag = "btnColorBlue"
        Me.Button44.Text = "Gain/Loss"
        Me.Button44.UseVisualStyleBackColor = False
        '
        'Button45
        '
        Me.Button45.BackColor = System.Drawing.Color.Transparent
        Me.Button45.BackgroundImage = CType(resources.GetObject("Button45.BackgroundImage"), System.Drawing.Image)
        Me.Button45.FlatAppearance.BorderSize = 0
        Me.Button45.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button45.Location = New System.Drawing.Point(215, 3)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(100, 75)
        Me.Button45.TabIndex = 46
        Me.Button45.Tag = "btnColorBlue"
        Me.Button45.Text = "Markup"
        Me.Button45.UseVisualStyleBackColor = False
        '
        'Button46
        '
        Me.Button46.BackColor = System.Drawing.Color.Transparent
        Me.Button46.BackgroundImage = CType(resources.GetObject("Button46.BackgroundImage"), System.Drawing.Image)
        Me.Button46.FlatAppearance.BorderSize = 0
        Me.Button46.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button46.Location = New System.Drawing.Point(321, 3)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(100, 75)
        Me.Button46.TabIndex = 47
        Me.Button46.Tag = "btnColorBlue"
        Me.Button46.Text = "Theorectical Actual Detail"
        Me.Button46.UseVisualStyleBackColor = False
        '
        'Button47
        '
        Me.Button47.BackColor = System.Drawing.Color.Transparent
        Me.Button47.BackgroundImage = CType(resources.GetObject("Button47.BackgroundImage"), System.Drawing.Image)
        Me.Button47.FlatAppearance.BorderSize = 0
        Me.Button47.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button47.Location = New System.Drawing.Point(427, 3)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(100, 75)
        Me.Button47.TabIndex = 48
        Me.Button47.Tag = "btnColorBlue"
        Me.Button47.Text = "Cost"
        Me.Button47.UseVisualStyleBackColor = False
        '
        'pnlPromo
        '
        Me.pnlPromo.BackColor = System.Drawing.Color.White
        Me.pnlPromo.Controls.Add(Me.Button55)
        Me.pnlPromo.Location = New System.Drawing.Point(18, 148)
        Me.pnlPromo.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlPromo.Name = "pnlPromo"
        Me.pnlPromo.Size = New System.Drawing.Size(767, 356)
        Me.pnlPromo.TabIndex = 53
        '
        'Button55
        '
        Me.Button55.BackColor = System.Drawing.Color.Transparent
        Me.Button55.BackgroundImage = CType(resources.GetObject("Button55.BackgroundImage"), System.Drawing.Image)
        Me.Button55.FlatAppearance.BorderSize = 0
        Me.Button55.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button55.Location = New System.Drawing.Point(3, 3)
        Me.Button55.Name = "Button55"
        Me.Button55.Size = New System.Drawing.Size(100, 75)
        Me.Button55.TabIndex = 44
        Me.Button55.Tag = "btnColorBlue"
        Me.Button55.Text = "Coupon Usage"
        Me.Button55.UseVisualStyleBackColor = False
        '
        'pnlMenu
        '
        Me.pnlMenu.BackColor = System.Drawing.Color.White
        Me.pnlMenu.Controls.Add(Me.Button67)
        Me.pnlMenu.Controls.Add(Me.Button68)
        Me.pnlMenu.Controls.Add(Me.Button69)
        Me.pnlMenu.Controls.Add(Me.Button70)
        Me.pnlMenu.Location = New System.Drawing.Point(18, 148)
        Me.pnlMenu.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(767, 356)
        Me.pnlMenu.TabIndex = 54
        '
        'Button67
        '
        Me.Button67.BackColor = System.Drawing.Color.Transparent
        Me.Button67.BackgroundImage = CType(resources.GetObject("Button67.BackgroundImage"), System.Drawing.Image)
        Me.Button67.FlatAppearance.BorderSize = 0
        Me.Button67.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button67.Location = New System.Drawing.Point(3, 3)
        Me.Button67.Name = "Button67"
        Me.Button67.Size = New System.Drawing.Size(100, 75)
        Me.Button67.TabIndex = 44
        Me.Button67.Tag = "btnColorBlue"
        Me.Button67.Text = "Recipe"
        Me.Button67.UseVisualStyleBackColor = False
        '
        'Button68
        '
        Me.Button68.BackColor = System.Drawing.Color.Transparent
        Me.Button68.BackgroundImage = CType(resources.GetObject("Button68.BackgroundImage"), System.Drawing.Image)
        Me.Button68.FlatAppearance.BorderSize = 0
        Me.Button68.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button68.Location = New System.Drawing.Point(109, 3)
        Me.Button68.Name = "Button68"
        Me.Button68.Size = New System.Drawing.Size(100, 75)
        Me.Button68.TabIndex = 45
        Me.Button68.Tag = "btnColorBlue"
        Me.Button68.Text = "Item Price"
        Me.Button68.UseVisualStyleBackColor = False
        '
        'Button69
        '
        Me.Button69.BackColor = System.Drawing.Color.Transparent
        Me.Button69.BackgroundImage = CType(resources.GetObject("Button69.BackgroundImage"), System.Drawing.Image)
        Me.Button69.FlatAppearance.BorderSize = 0
        Me.Button69.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button69.Location = New System.Drawing.Point(215, 3)
        Me.Button69.Name = "Button69"
        Me.Button69.Size = New System.Drawing.Size(100, 75)
        Me.Button69.TabIndex = 46
        Me.Button69.Tag = "btnColorBlue"
        Me.Button69.Text = "Item Performance"
        Me.Button69.UseVisualStyleBackColor = False
        '
        'Button70
        '
        Me.Button70.BackColor = System.Drawing.Color.Transparent
        Me.Button70.BackgroundImage = CType(resources.GetObject("Button70.BackgroundImage"), System.Drawing.Image)
        Me.Button70.FlatAppearance.BorderSize = 0
        Me.Button70.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button70.Location = New System.Drawing.Point(321, 3)
        Me.Button70.Name = "Button70"
        Me.Button70.Size = New System.Drawing.Size(100, 75)
        Me.Button70.TabIndex = 47
        Me.Button70.Tag = "btnColorBlue"
        Me.Button70.Text = "Menu Category"
        Me.Button70.UseVisualStyleBackColor = False
        '
        'frmReports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Yellow
        Me.BackgroundImage = My.Resources.Resources.background_800x600
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.c)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pnlSales)
        Me.Controls.Add(Me.pnlMenu)
        Me.Controls.Add(Me.pnlPromo)
        Me.Controls.Add(Me.pnlInv)
        Me.Controls.Add(Me.pnlCustomer)
        Me.Controls.Add(Me.pnlEmployee)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmReports"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmReports"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Yellow
        Me.pnlSales.ResumeLayout(False)
        Me.pnlEmployee.ResumeLayout(False)
        Me.pnlCustomer.ResumeLayout(False)
        Me.pnlInv.ResumeLayout(False)
        Me.pnlPromo.ResumeLayout(False)
        Me.pnlMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents c As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents pnlSales As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents pnlEmployee As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents pnlCustomer As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents pnlInv As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents Button45 As System.Windows.Forms.Button
    Friend WithEvents Button46 As System.Windows.Forms.Button
    Friend WithEvents Button47 As System.Windows.Forms.Button
    Friend WithEvents pnlPromo As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Button55 As System.Windows.Forms.Button
    Friend WithEvents pnlMenu As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Button67 As System.Windows.Forms.Button
    Friend WithEvents Button68 As System.Windows.Forms.Button
    Friend WithEvents Button69 As System.Windows.Forms.Button
    Friend WithEvents Button70 As System.Windows.Forms.Button
    Friend WithEvents Button43 As System.Windows.Forms.Button
End Class
