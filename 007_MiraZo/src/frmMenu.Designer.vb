Partial Class frmMenu
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenu))
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.pnlCat = New System.Windows.Forms.Panel()
        Me.btnMovingCat = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlCat3 = New System.Windows.Forms.Panel()
        Me.btnCat47 = New System.Windows.Forms.Button()
        Me.btnCat41 = New System.Windows.Forms.Button()
        Me.btnCat48 = New System.Windows.Forms.Button()
        Me.btnCat36 = New System.Windows.Forms.Button()
        Me.btnCat45 = New System.Windows.Forms.Button()
        Me.btnCat42 = New System.Windows.Forms.Button()
        Me.btnCat46 = New System.Windows.Forms.Button()
        Me.btnCat39 = New System.Windows.Forms.Button()
        Me.btnCat43 = New System.Windows.Forms.Button()
        Me.btnCat44 = New System.Windows.Forms.Button()
        Me.btnCat40 = New System.Windows.Forms.Button()
        Me.btnCat33 = New System.Windows.Forms.Button()
        Me.btnCat34 = New System.Windows.Forms.Button()
        Me.btnCat35 = New System.Windows.Forms.Button()
        Me.btnCat37 = New System.Windows.Forms.Button()
        Me.btnCat38 = New System.Windows.Forms.Button()
        Me.pnlCat2 = New System.Windows.Forms.Panel()
        Me.btnCat27 = New System.Windows.Forms.Button()
        Me.btnCat22 = New System.Windows.Forms.Button()
        Me.btnCat28 = New System.Windows.Forms.Button()
        Me.btnCat25 = New System.Windows.Forms.Button()
        Me.btnCat26 = New System.Windows.Forms.Button()
        Me.btnCat30 = New System.Windows.Forms.Button()
        Me.btnCat17 = New System.Windows.Forms.Button()
        Me.btnCat31 = New System.Windows.Forms.Button()
        Me.btnCat18 = New System.Windows.Forms.Button()
        Me.btnCat32 = New System.Windows.Forms.Button()
        Me.btnCat19 = New System.Windows.Forms.Button()
        Me.btnCat20 = New System.Windows.Forms.Button()
        Me.btnCat21 = New System.Windows.Forms.Button()
        Me.btnCat23 = New System.Windows.Forms.Button()
        Me.btnCat24 = New System.Windows.Forms.Button()
        Me.btnCat29 = New System.Windows.Forms.Button()
        Me.pnlCat1 = New System.Windows.Forms.Panel()
        Me.btnCat13 = New System.Windows.Forms.Button()
        Me.btnCat8 = New System.Windows.Forms.Button()
        Me.btnCat14 = New System.Windows.Forms.Button()
        Me.btnCat11 = New System.Windows.Forms.Button()
        Me.btnCat12 = New System.Windows.Forms.Button()
        Me.btnCat16 = New System.Windows.Forms.Button()
        Me.btnCat2 = New System.Windows.Forms.Button()
        Me.btnCat3 = New System.Windows.Forms.Button()
        Me.btnCat4 = New System.Windows.Forms.Button()
        Me.btnCat5 = New System.Windows.Forms.Button()
        Me.btnCat6 = New System.Windows.Forms.Button()
        Me.btnCat7 = New System.Windows.Forms.Button()
        Me.btnCat9 = New System.Windows.Forms.Button()
        Me.btnCat10 = New System.Windows.Forms.Button()
        Me.btnCat15 = New System.Windows.Forms.Button()
        Me.btnCat1 = New System.Windows.Forms.Button()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.btnResetSize = New System.Windows.Forms.Button()
        Me.btnExpand = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlCatItem = New System.Windows.Forms.Panel()
        Me.btnCatItem15 = New System.Windows.Forms.Button()
        Me.btnCatItem16 = New System.Windows.Forms.Button()
        Me.btnCatItem13 = New System.Windows.Forms.Button()
        Me.btnCatItem8 = New System.Windows.Forms.Button()
        Me.btnCatItem14 = New System.Windows.Forms.Button()
        Me.btnCatItem11 = New System.Windows.Forms.Button()
        Me.btnCatItem12 = New System.Windows.Forms.Button()
        Me.btnCatItem2 = New System.Windows.Forms.Button()
        Me.btnCatItem3 = New System.Windows.Forms.Button()
        Me.btnCatItem4 = New System.Windows.Forms.Button()
        Me.btnCatItem5 = New System.Windows.Forms.Button()
        Me.btnCatItem6 = New System.Windows.Forms.Button()
        Me.btnCatItem7 = New System.Windows.Forms.Button()
        Me.btnCatItem9 = New System.Windows.Forms.Button()
        Me.btnCatItem10 = New System.Windows.Forms.Button()
        Me.btnCatItem1 = New System.Windows.Forms.Button()
        Me.pnlItems = New System.Windows.Forms.Panel()
        Me.btnMenu55 = New System.Windows.Forms.Button()
        Me.btnMenu56 = New System.Windows.Forms.Button()
        Me.btnMenu53 = New System.Windows.Forms.Button()
        Me.btnMenu54 = New System.Windows.Forms.Button()
        Me.btnMenu51 = New System.Windows.Forms.Button()
        Me.btnMenu52 = New System.Windows.Forms.Button()
        Me.btnMenu49 = New System.Windows.Forms.Button()
        Me.btnMenu50 = New System.Windows.Forms.Button()
        Me.btnMenu47 = New System.Windows.Forms.Button()
        Me.btnMenu48 = New System.Windows.Forms.Button()
        Me.btnMenu45 = New System.Windows.Forms.Button()
        Me.btnMenu46 = New System.Windows.Forms.Button()
        Me.btnMenu43 = New System.Windows.Forms.Button()
        Me.btnMenu44 = New System.Windows.Forms.Button()
        Me.btnMenu41 = New System.Windows.Forms.Button()
        Me.btnMenu42 = New System.Windows.Forms.Button()
        Me.btnMenu39 = New System.Windows.Forms.Button()
        Me.btnMenu40 = New System.Windows.Forms.Button()
        Me.btnMenu38 = New System.Windows.Forms.Button()
        Me.btnMenu37 = New System.Windows.Forms.Button()
        Me.btnMenu36 = New System.Windows.Forms.Button()
        Me.btnMenu34 = New System.Windows.Forms.Button()
        Me.btnMenu35 = New System.Windows.Forms.Button()
        Me.btnMenu33 = New System.Windows.Forms.Button()
        Me.btnMenu32 = New System.Windows.Forms.Button()
        Me.btnMenu29 = New System.Windows.Forms.Button()
        Me.btnMenu30 = New System.Windows.Forms.Button()
        Me.btnMenu28 = New System.Windows.Forms.Button()
        Me.btnMenu27 = New System.Windows.Forms.Button()
        Me.btnMenu24 = New System.Windows.Forms.Button()
        Me.btnMenu25 = New System.Windows.Forms.Button()
        Me.btnMenu23 = New System.Windows.Forms.Button()
        Me.btnMenu22 = New System.Windows.Forms.Button()
        Me.btnMenu19 = New System.Windows.Forms.Button()
        Me.btnMenu20 = New System.Windows.Forms.Button()
        Me.btnMenu18 = New System.Windows.Forms.Button()
        Me.btnMenu17 = New System.Windows.Forms.Button()
        Me.btnMenu14 = New System.Windows.Forms.Button()
        Me.btnMenu15 = New System.Windows.Forms.Button()
        Me.btnMenu13 = New System.Windows.Forms.Button()
        Me.btnMenu12 = New System.Windows.Forms.Button()
        Me.btnMenu9 = New System.Windows.Forms.Button()
        Me.btnMenu10 = New System.Windows.Forms.Button()
        Me.btnMenu8 = New System.Windows.Forms.Button()
        Me.btnMenu7 = New System.Windows.Forms.Button()
        Me.btnMenu31 = New System.Windows.Forms.Button()
        Me.btnMenu26 = New System.Windows.Forms.Button()
        Me.btnMenu21 = New System.Windows.Forms.Button()
        Me.btnMenu16 = New System.Windows.Forms.Button()
        Me.btnMenu11 = New System.Windows.Forms.Button()
        Me.btnMenu6 = New System.Windows.Forms.Button()
        Me.btnMenu4 = New System.Windows.Forms.Button()
        Me.btnMenu5 = New System.Windows.Forms.Button()
        Me.btnMenu3 = New System.Windows.Forms.Button()
        Me.btnMenu1 = New System.Windows.Forms.Button()
        Me.btnMenu2 = New System.Windows.Forms.Button()
        Me.btnMenuCategories = New System.Windows.Forms.Button()
        Me.btnOption = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.btnMoveItem = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tmrResize = New System.Windows.Forms.Timer(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlCat.SuspendLayout()
        Me.pnlCat3.SuspendLayout()
        Me.pnlCat2.SuspendLayout()
        Me.pnlCat1.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlMenu.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlCatItem.SuspendLayout()
        Me.pnlItems.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.Transparent
        Me.Button13.BackgroundImage = My.Resources.Resources.menu_green
        Me.Button13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button13.FlatAppearance.BorderSize = 0
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.Location = New System.Drawing.Point(897, 666)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(115, 90)
        Me.Button13.TabIndex = 37
        Me.Button13.Tag = "btnColorGreen"
        Me.Button13.Text = "Close Menu Management"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.Transparent
        Me.Button14.BackgroundImage = My.Resources.Resources.menu_orange
        Me.Button14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button14.FlatAppearance.BorderSize = 0
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(121, 75)
        Me.Button14.Margin = New System.Windows.Forms.Padding(1)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(115, 90)
        Me.Button14.TabIndex = 39
        Me.Button14.Tag = "btnColorOrange"
        Me.Button14.Text = "Menu Items (Create / Edit)"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.Transparent
        Me.Button15.BackgroundImage = My.Resources.Resources.menu_orange
        Me.Button15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button15.FlatAppearance.BorderSize = 0
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.Location = New System.Drawing.Point(121, 261)
        Me.Button15.Margin = New System.Windows.Forms.Padding(1)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(115, 90)
        Me.Button15.TabIndex = 40
        Me.Button15.Tag = "btnColorOrange"
        Me.Button15.Text = "Add A Modifier Set To A Menu Item"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.Transparent
        Me.Button16.BackgroundImage = My.Resources.Resources.menu_orange
        Me.Button16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button16.FlatAppearance.BorderSize = 0
        Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.Location = New System.Drawing.Point(3, 168)
        Me.Button16.Margin = New System.Windows.Forms.Padding(1)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(115, 90)
        Me.Button16.TabIndex = 41
        Me.Button16.Tag = "btnColorOrange"
        Me.Button16.Text = "Modifier Sets (Create / Edit)"
        Me.Button16.UseVisualStyleBackColor = False
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.Transparent
        Me.Button17.BackgroundImage = My.Resources.Resources.menu_orange
        Me.Button17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button17.FlatAppearance.BorderSize = 0
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.Location = New System.Drawing.Point(121, 168)
        Me.Button17.Margin = New System.Windows.Forms.Padding(1)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(115, 90)
        Me.Button17.TabIndex = 42
        Me.Button17.Tag = "btnColorOrange"
        Me.Button17.Text = "Modifier Mods (Create / Edit)"
        Me.Button17.UseVisualStyleBackColor = False
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.Transparent
        Me.Button18.BackgroundImage = My.Resources.Resources.menu_orange
        Me.Button18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button18.FlatAppearance.BorderSize = 0
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.Location = New System.Drawing.Point(3, 75)
        Me.Button18.Margin = New System.Windows.Forms.Padding(1)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(115, 90)
        Me.Button18.TabIndex = 43
        Me.Button18.Tag = "btnColorOrange"
        Me.Button18.Text = "Menu Item Time Availability Restrictors "
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.Transparent
        Me.Button19.BackgroundImage = My.Resources.Resources.menu_orange
        Me.Button19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button19.FlatAppearance.BorderSize = 0
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.Location = New System.Drawing.Point(3, 261)
        Me.Button19.Margin = New System.Windows.Forms.Padding(1)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(115, 90)
        Me.Button19.TabIndex = 44
        Me.Button19.Tag = "btnColorOrange"
        Me.Button19.Text = "Multi-Item Edit (Speed Editor)"
        Me.Button19.UseVisualStyleBackColor = False
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.Color.Transparent
        Me.Button20.BackgroundImage = My.Resources.Resources.menu_orange
        Me.Button20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button20.FlatAppearance.BorderSize = 0
        Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.Location = New System.Drawing.Point(3, 261)
        Me.Button20.Margin = New System.Windows.Forms.Padding(1)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(115, 90)
        Me.Button20.TabIndex = 45
        Me.Button20.Tag = "btnColorOrange"
        Me.Button20.Text = "Menu Counter Sets (Create / Edit)"
        Me.Button20.UseVisualStyleBackColor = False
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.Transparent
        Me.Button22.BackgroundImage = My.Resources.Resources.menu_orange
        Me.Button22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button22.FlatAppearance.BorderSize = 0
        Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.Location = New System.Drawing.Point(121, 75)
        Me.Button22.Margin = New System.Windows.Forms.Padding(1)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(115, 90)
        Me.Button22.TabIndex = 47
        Me.Button22.Tag = "btnColorOrange"
        Me.Button22.Text = "Recommended Item Sets"
        Me.Button22.UseVisualStyleBackColor = False
        '
        'pnlCat
        '
        Me.pnlCat.Controls.Add(Me.btnMovingCat)
        Me.pnlCat.Controls.Add(Me.Button1)
        Me.pnlCat.Controls.Add(Me.Label13)
        Me.pnlCat.Controls.Add(Me.Label3)
        Me.pnlCat.Controls.Add(Me.Label2)
        Me.pnlCat.Controls.Add(Me.Label1)
        Me.pnlCat.Controls.Add(Me.pnlCat3)
        Me.pnlCat.Controls.Add(Me.pnlCat2)
        Me.pnlCat.Controls.Add(Me.pnlCat1)
        Me.pnlCat.Location = New System.Drawing.Point(3, 3)
        Me.pnlCat.Name = "pnlCat"
        Me.pnlCat.Size = New System.Drawing.Size(1018, 762)
        Me.pnlCat.TabIndex = 3
        Me.pnlCat.Visible = False
        '
        'btnMovingCat
        '
        Me.btnMovingCat.BackColor = System.Drawing.Color.Transparent
        Me.btnMovingCat.BackgroundImage = CType(resources.GetObject("btnMovingCat.BackgroundImage"), System.Drawing.Image)
        Me.btnMovingCat.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMovingCat.FlatAppearance.BorderSize = 0
        Me.btnMovingCat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMovingCat.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMovingCat.Location = New System.Drawing.Point(3, 666)
        Me.btnMovingCat.Name = "btnMovingCat"
        Me.btnMovingCat.Size = New System.Drawing.Size(115, 90)
        Me.btnMovingCat.TabIndex = 38
        Me.btnMovingCat.Tag = "btnColorOrange"
        Me.btnMovingCat.Text = "Move Category"
        Me.btnMovingCat.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.menu_green
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(897, 666)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(115, 90)
        Me.Button1.TabIndex = 9
        Me.Button1.Tag = "btnColorGreen"
        Me.Button1.Text = "Done"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(0, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(1018, 75)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "Menu Categories"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(669, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 25)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Set 3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(421, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 25)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Set 2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(173, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 23)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Set 1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlCat3
        '
        Me.pnlCat3.Controls.Add(Me.btnCat47)
        Me.pnlCat3.Controls.Add(Me.btnCat41)
        Me.pnlCat3.Controls.Add(Me.btnCat48)
        Me.pnlCat3.Controls.Add(Me.btnCat36)
        Me.pnlCat3.Controls.Add(Me.btnCat45)
        Me.pnlCat3.Controls.Add(Me.btnCat42)
        Me.pnlCat3.Controls.Add(Me.btnCat46)
        Me.pnlCat3.Controls.Add(Me.btnCat39)
        Me.pnlCat3.Controls.Add(Me.btnCat43)
        Me.pnlCat3.Controls.Add(Me.btnCat44)
        Me.pnlCat3.Controls.Add(Me.btnCat40)
        Me.pnlCat3.Controls.Add(Me.btnCat33)
        Me.pnlCat3.Controls.Add(Me.btnCat34)
        Me.pnlCat3.Controls.Add(Me.btnCat35)
        Me.pnlCat3.Controls.Add(Me.btnCat37)
        Me.pnlCat3.Controls.Add(Me.btnCat38)
        Me.pnlCat3.Location = New System.Drawing.Point(669, 118)
        Me.pnlCat3.Name = "pnlCat3"
        Me.pnlCat3.Size = New System.Drawing.Size(143, 576)
        Me.pnlCat3.TabIndex = 15
        '
        'btnCat47
        '
        Me.btnCat47.BackColor = System.Drawing.Color.Transparent
        Me.btnCat47.BackgroundImage = CType(resources.GetObject("btnCat47.BackgroundImage"), System.Drawing.Image)
        Me.btnCat47.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat47.FlatAppearance.BorderSize = 0
        Me.btnCat47.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat47.Location = New System.Drawing.Point(0, 504)
        Me.btnCat47.Name = "btnCat47"
        Me.btnCat47.Size = New System.Drawing.Size(71, 71)
        Me.btnCat47.TabIndex = 16
        Me.btnCat47.Tag = "0"
        Me.btnCat47.UseVisualStyleBackColor = False
        '
        'btnCat41
        '
        Me.btnCat41.BackColor = System.Drawing.Color.Transparent
        Me.btnCat41.BackgroundImage = CType(resources.GetObject("btnCat41.BackgroundImage"), System.Drawing.Image)
        Me.btnCat41.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat41.FlatAppearance.BorderSize = 0
        Me.btnCat41.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat41.Location = New System.Drawing.Point(0, 288)
        Me.btnCat41.Name = "btnCat41"
        Me.btnCat41.Size = New System.Drawing.Size(71, 71)
        Me.btnCat41.TabIndex = 14
        Me.btnCat41.Tag = "0"
        Me.btnCat41.UseVisualStyleBackColor = False
        '
        'btnCat48
        '
        Me.btnCat48.BackColor = System.Drawing.Color.Transparent
        Me.btnCat48.BackgroundImage = CType(resources.GetObject("btnCat48.BackgroundImage"), System.Drawing.Image)
        Me.btnCat48.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat48.FlatAppearance.BorderSize = 0
        Me.btnCat48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat48.Location = New System.Drawing.Point(72, 504)
        Me.btnCat48.Name = "btnCat48"
        Me.btnCat48.Size = New System.Drawing.Size(71, 71)
        Me.btnCat48.TabIndex = 15
        Me.btnCat48.Tag = "0"
        Me.btnCat48.UseVisualStyleBackColor = False
        '
        'btnCat36
        '
        Me.btnCat36.BackColor = System.Drawing.Color.Transparent
        Me.btnCat36.BackgroundImage = CType(resources.GetObject("btnCat36.BackgroundImage"), System.Drawing.Image)
        Me.btnCat36.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat36.FlatAppearance.BorderSize = 0
        Me.btnCat36.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat36.Location = New System.Drawing.Point(72, 72)
        Me.btnCat36.Name = "btnCat36"
        Me.btnCat36.Size = New System.Drawing.Size(71, 71)
        Me.btnCat36.TabIndex = 4
        Me.btnCat36.Tag = "0"
        Me.btnCat36.UseVisualStyleBackColor = False
        '
        'btnCat45
        '
        Me.btnCat45.BackColor = System.Drawing.Color.Transparent
        Me.btnCat45.BackgroundImage = CType(resources.GetObject("btnCat45.BackgroundImage"), System.Drawing.Image)
        Me.btnCat45.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat45.FlatAppearance.BorderSize = 0
        Me.btnCat45.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat45.Location = New System.Drawing.Point(0, 432)
        Me.btnCat45.Name = "btnCat45"
        Me.btnCat45.Size = New System.Drawing.Size(71, 71)
        Me.btnCat45.TabIndex = 16
        Me.btnCat45.Tag = "0"
        Me.btnCat45.UseVisualStyleBackColor = False
        '
        'btnCat42
        '
        Me.btnCat42.BackColor = System.Drawing.Color.Transparent
        Me.btnCat42.BackgroundImage = CType(resources.GetObject("btnCat42.BackgroundImage"), System.Drawing.Image)
        Me.btnCat42.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat42.FlatAppearance.BorderSize = 0
        Me.btnCat42.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat42.Location = New System.Drawing.Point(72, 288)
        Me.btnCat42.Name = "btnCat42"
        Me.btnCat42.Size = New System.Drawing.Size(71, 71)
        Me.btnCat42.TabIndex = 13
        Me.btnCat42.Tag = "0"
        Me.btnCat42.UseVisualStyleBackColor = False
        '
        'btnCat46
        '
        Me.btnCat46.BackColor = System.Drawing.Color.Transparent
        Me.btnCat46.BackgroundImage = CType(resources.GetObject("btnCat46.BackgroundImage"), System.Drawing.Image)
        Me.btnCat46.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat46.FlatAppearance.BorderSize = 0
        Me.btnCat46.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat46.Location = New System.Drawing.Point(72, 432)
        Me.btnCat46.Name = "btnCat46"
        Me.btnCat46.Size = New System.Drawing.Size(71, 71)
        Me.btnCat46.TabIndex = 15
        Me.btnCat46.Tag = "0"
        Me.btnCat46.UseVisualStyleBackColor = False
        '
        'btnCat39
        '
        Me.btnCat39.BackColor = System.Drawing.Color.Transparent
        Me.btnCat39.BackgroundImage = CType(resources.GetObject("btnCat39.BackgroundImage"), System.Drawing.Image)
        Me.btnCat39.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat39.FlatAppearance.BorderSize = 0
        Me.btnCat39.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat39.Location = New System.Drawing.Point(0, 216)
        Me.btnCat39.Name = "btnCat39"
        Me.btnCat39.Size = New System.Drawing.Size(71, 71)
        Me.btnCat39.TabIndex = 12
        Me.btnCat39.Tag = "0"
        Me.btnCat39.UseVisualStyleBackColor = False
        '
        'btnCat43
        '
        Me.btnCat43.BackColor = System.Drawing.Color.Transparent
        Me.btnCat43.BackgroundImage = CType(resources.GetObject("btnCat43.BackgroundImage"), System.Drawing.Image)
        Me.btnCat43.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat43.FlatAppearance.BorderSize = 0
        Me.btnCat43.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat43.Location = New System.Drawing.Point(0, 360)
        Me.btnCat43.Name = "btnCat43"
        Me.btnCat43.Size = New System.Drawing.Size(71, 71)
        Me.btnCat43.TabIndex = 16
        Me.btnCat43.Tag = "0"
        Me.btnCat43.UseVisualStyleBackColor = False
        '
        'btnCat44
        '
        Me.btnCat44.BackColor = System.Drawing.Color.Transparent
        Me.btnCat44.BackgroundImage = CType(resources.GetObject("btnCat44.BackgroundImage"), System.Drawing.Image)
        Me.btnCat44.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat44.FlatAppearance.BorderSize = 0
        Me.btnCat44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat44.Location = New System.Drawing.Point(72, 360)
        Me.btnCat44.Name = "btnCat44"
        Me.btnCat44.Size = New System.Drawing.Size(71, 71)
        Me.btnCat44.TabIndex = 15
        Me.btnCat44.Tag = "0"
        Me.btnCat44.UseVisualStyleBackColor = False
        '
        'btnCat40
        '
        Me.btnCat40.BackColor = System.Drawing.Color.Transparent
        Me.btnCat40.BackgroundImage = CType(resources.GetObject("btnCat40.BackgroundImage"), System.Drawing.Image)
        Me.btnCat40.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat40.FlatAppearance.BorderSize = 0
        Me.btnCat40.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat40.Location = New System.Drawing.Point(72, 216)
        Me.btnCat40.Name = "btnCat40"
        Me.btnCat40.Size = New System.Drawing.Size(71, 71)
        Me.btnCat40.TabIndex = 11
        Me.btnCat40.Tag = "0"
        Me.btnCat40.UseVisualStyleBackColor = False
        '
        'btnCat33
        '
        Me.btnCat33.BackColor = System.Drawing.Color.Transparent
        Me.btnCat33.BackgroundImage = CType(resources.GetObject("btnCat33.BackgroundImage"), System.Drawing.Image)
        Me.btnCat33.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat33.FlatAppearance.BorderSize = 0
        Me.btnCat33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat33.Location = New System.Drawing.Point(0, 0)
        Me.btnCat33.Name = "btnCat33"
        Me.btnCat33.Size = New System.Drawing.Size(71, 71)
        Me.btnCat33.TabIndex = 7
        Me.btnCat33.Tag = "0"
        Me.btnCat33.UseVisualStyleBackColor = False
        '
        'btnCat34
        '
        Me.btnCat34.BackColor = System.Drawing.Color.Transparent
        Me.btnCat34.BackgroundImage = CType(resources.GetObject("btnCat34.BackgroundImage"), System.Drawing.Image)
        Me.btnCat34.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat34.FlatAppearance.BorderSize = 0
        Me.btnCat34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat34.Location = New System.Drawing.Point(72, 0)
        Me.btnCat34.Name = "btnCat34"
        Me.btnCat34.Size = New System.Drawing.Size(71, 71)
        Me.btnCat34.TabIndex = 6
        Me.btnCat34.Tag = "0"
        Me.btnCat34.UseVisualStyleBackColor = False
        '
        'btnCat35
        '
        Me.btnCat35.BackColor = System.Drawing.Color.Transparent
        Me.btnCat35.BackgroundImage = CType(resources.GetObject("btnCat35.BackgroundImage"), System.Drawing.Image)
        Me.btnCat35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat35.FlatAppearance.BorderSize = 0
        Me.btnCat35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat35.Location = New System.Drawing.Point(0, 72)
        Me.btnCat35.Name = "btnCat35"
        Me.btnCat35.Size = New System.Drawing.Size(71, 71)
        Me.btnCat35.TabIndex = 5
        Me.btnCat35.Tag = "0"
        Me.btnCat35.UseVisualStyleBackColor = False
        '
        'btnCat37
        '
        Me.btnCat37.BackColor = System.Drawing.Color.Transparent
        Me.btnCat37.BackgroundImage = CType(resources.GetObject("btnCat37.BackgroundImage"), System.Drawing.Image)
        Me.btnCat37.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat37.FlatAppearance.BorderSize = 0
        Me.btnCat37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat37.Location = New System.Drawing.Point(0, 144)
        Me.btnCat37.Name = "btnCat37"
        Me.btnCat37.Size = New System.Drawing.Size(71, 71)
        Me.btnCat37.TabIndex = 3
        Me.btnCat37.Tag = "0"
        Me.btnCat37.UseVisualStyleBackColor = False
        '
        'btnCat38
        '
        Me.btnCat38.BackColor = System.Drawing.Color.Transparent
        Me.btnCat38.BackgroundImage = CType(resources.GetObject("btnCat38.BackgroundImage"), System.Drawing.Image)
        Me.btnCat38.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat38.FlatAppearance.BorderSize = 0
        Me.btnCat38.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat38.Location = New System.Drawing.Point(72, 144)
        Me.btnCat38.Name = "btnCat38"
        Me.btnCat38.Size = New System.Drawing.Size(71, 71)
        Me.btnCat38.TabIndex = 2
        Me.btnCat38.Tag = "0"
        Me.btnCat38.UseVisualStyleBackColor = False
        '
        'pnlCat2
        '
        Me.pnlCat2.Controls.Add(Me.btnCat27)
        Me.pnlCat2.Controls.Add(Me.btnCat22)
        Me.pnlCat2.Controls.Add(Me.btnCat28)
        Me.pnlCat2.Controls.Add(Me.btnCat25)
        Me.pnlCat2.Controls.Add(Me.btnCat26)
        Me.pnlCat2.Controls.Add(Me.btnCat30)
        Me.pnlCat2.Controls.Add(Me.btnCat17)
        Me.pnlCat2.Controls.Add(Me.btnCat31)
        Me.pnlCat2.Controls.Add(Me.btnCat18)
        Me.pnlCat2.Controls.Add(Me.btnCat32)
        Me.pnlCat2.Controls.Add(Me.btnCat19)
        Me.pnlCat2.Controls.Add(Me.btnCat20)
        Me.pnlCat2.Controls.Add(Me.btnCat21)
        Me.pnlCat2.Controls.Add(Me.btnCat23)
        Me.pnlCat2.Controls.Add(Me.btnCat24)
        Me.pnlCat2.Controls.Add(Me.btnCat29)
        Me.pnlCat2.Location = New System.Drawing.Point(421, 118)
        Me.pnlCat2.Name = "pnlCat2"
        Me.pnlCat2.Size = New System.Drawing.Size(143, 576)
        Me.pnlCat2.TabIndex = 15
        '
        'btnCat27
        '
        Me.btnCat27.BackColor = System.Drawing.Color.Transparent
        Me.btnCat27.BackgroundImage = CType(resources.GetObject("btnCat27.BackgroundImage"), System.Drawing.Image)
        Me.btnCat27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat27.FlatAppearance.BorderSize = 0
        Me.btnCat27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat27.Location = New System.Drawing.Point(0, 360)
        Me.btnCat27.Name = "btnCat27"
        Me.btnCat27.Size = New System.Drawing.Size(71, 71)
        Me.btnCat27.TabIndex = 14
        Me.btnCat27.Tag = "0"
        Me.btnCat27.UseVisualStyleBackColor = False
        '
        'btnCat22
        '
        Me.btnCat22.BackColor = System.Drawing.Color.Transparent
        Me.btnCat22.BackgroundImage = CType(resources.GetObject("btnCat22.BackgroundImage"), System.Drawing.Image)
        Me.btnCat22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat22.FlatAppearance.BorderSize = 0
        Me.btnCat22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat22.Location = New System.Drawing.Point(72, 144)
        Me.btnCat22.Name = "btnCat22"
        Me.btnCat22.Size = New System.Drawing.Size(71, 71)
        Me.btnCat22.TabIndex = 4
        Me.btnCat22.Tag = "0"
        Me.btnCat22.UseVisualStyleBackColor = False
        '
        'btnCat28
        '
        Me.btnCat28.BackColor = System.Drawing.Color.Transparent
        Me.btnCat28.BackgroundImage = CType(resources.GetObject("btnCat28.BackgroundImage"), System.Drawing.Image)
        Me.btnCat28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat28.FlatAppearance.BorderSize = 0
        Me.btnCat28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat28.Location = New System.Drawing.Point(72, 360)
        Me.btnCat28.Name = "btnCat28"
        Me.btnCat28.Size = New System.Drawing.Size(71, 71)
        Me.btnCat28.TabIndex = 13
        Me.btnCat28.Tag = "0"
        Me.btnCat28.UseVisualStyleBackColor = False
        '
        'btnCat25
        '
        Me.btnCat25.BackColor = System.Drawing.Color.Transparent
        Me.btnCat25.BackgroundImage = CType(resources.GetObject("btnCat25.BackgroundImage"), System.Drawing.Image)
        Me.btnCat25.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat25.FlatAppearance.BorderSize = 0
        Me.btnCat25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat25.Location = New System.Drawing.Point(0, 288)
        Me.btnCat25.Name = "btnCat25"
        Me.btnCat25.Size = New System.Drawing.Size(71, 71)
        Me.btnCat25.TabIndex = 12
        Me.btnCat25.Tag = "0"
        Me.btnCat25.UseVisualStyleBackColor = False
        '
        'btnCat26
        '
        Me.btnCat26.BackColor = System.Drawing.Color.Transparent
        Me.btnCat26.BackgroundImage = CType(resources.GetObject("btnCat26.BackgroundImage"), System.Drawing.Image)
        Me.btnCat26.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat26.FlatAppearance.BorderSize = 0
        Me.btnCat26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat26.Location = New System.Drawing.Point(72, 288)
        Me.btnCat26.Name = "btnCat26"
        Me.btnCat26.Size = New System.Drawing.Size(71, 71)
        Me.btnCat26.TabIndex = 11
        Me.btnCat26.Tag = "0"
        Me.btnCat26.UseVisualStyleBackColor = False
        '
        'btnCat30
        '
        Me.btnCat30.BackColor = System.Drawing.Color.Transparent
        Me.btnCat30.BackgroundImage = CType(resources.GetObject("btnCat30.BackgroundImage"), System.Drawing.Image)
        Me.btnCat30.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat30.FlatAppearance.BorderSize = 0
        Me.btnCat30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat30.Location = New System.Drawing.Point(72, 432)
        Me.btnCat30.Name = "btnCat30"
        Me.btnCat30.Size = New System.Drawing.Size(71, 71)
        Me.btnCat30.TabIndex = 10
        Me.btnCat30.Tag = "0"
        Me.btnCat30.UseVisualStyleBackColor = False
        '
        'btnCat17
        '
        Me.btnCat17.BackColor = System.Drawing.Color.Transparent
        Me.btnCat17.BackgroundImage = CType(resources.GetObject("btnCat17.BackgroundImage"), System.Drawing.Image)
        Me.btnCat17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat17.FlatAppearance.BorderSize = 0
        Me.btnCat17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat17.Location = New System.Drawing.Point(0, 0)
        Me.btnCat17.Name = "btnCat17"
        Me.btnCat17.Size = New System.Drawing.Size(71, 71)
        Me.btnCat17.TabIndex = 9
        Me.btnCat17.Tag = "0"
        Me.btnCat17.UseVisualStyleBackColor = False
        '
        'btnCat31
        '
        Me.btnCat31.BackColor = System.Drawing.Color.Transparent
        Me.btnCat31.BackgroundImage = CType(resources.GetObject("btnCat31.BackgroundImage"), System.Drawing.Image)
        Me.btnCat31.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat31.FlatAppearance.BorderSize = 0
        Me.btnCat31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat31.Location = New System.Drawing.Point(0, 504)
        Me.btnCat31.Name = "btnCat31"
        Me.btnCat31.Size = New System.Drawing.Size(71, 71)
        Me.btnCat31.TabIndex = 9
        Me.btnCat31.Tag = "0"
        Me.btnCat31.UseVisualStyleBackColor = False
        '
        'btnCat18
        '
        Me.btnCat18.BackColor = System.Drawing.Color.Transparent
        Me.btnCat18.BackgroundImage = CType(resources.GetObject("btnCat18.BackgroundImage"), System.Drawing.Image)
        Me.btnCat18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat18.FlatAppearance.BorderSize = 0
        Me.btnCat18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat18.Location = New System.Drawing.Point(72, 0)
        Me.btnCat18.Name = "btnCat18"
        Me.btnCat18.Size = New System.Drawing.Size(71, 71)
        Me.btnCat18.TabIndex = 8
        Me.btnCat18.Tag = "0"
        Me.btnCat18.UseVisualStyleBackColor = False
        '
        'btnCat32
        '
        Me.btnCat32.BackColor = System.Drawing.Color.Transparent
        Me.btnCat32.BackgroundImage = CType(resources.GetObject("btnCat32.BackgroundImage"), System.Drawing.Image)
        Me.btnCat32.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat32.FlatAppearance.BorderSize = 0
        Me.btnCat32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat32.Location = New System.Drawing.Point(72, 504)
        Me.btnCat32.Name = "btnCat32"
        Me.btnCat32.Size = New System.Drawing.Size(71, 71)
        Me.btnCat32.TabIndex = 8
        Me.btnCat32.Tag = "0"
        Me.btnCat32.UseVisualStyleBackColor = False
        '
        'btnCat19
        '
        Me.btnCat19.BackColor = System.Drawing.Color.Transparent
        Me.btnCat19.BackgroundImage = CType(resources.GetObject("btnCat19.BackgroundImage"), System.Drawing.Image)
        Me.btnCat19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat19.FlatAppearance.BorderSize = 0
        Me.btnCat19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat19.Location = New System.Drawing.Point(0, 72)
        Me.btnCat19.Name = "btnCat19"
        Me.btnCat19.Size = New System.Drawing.Size(71, 71)
        Me.btnCat19.TabIndex = 7
        Me.btnCat19.Tag = "0"
        Me.btnCat19.UseVisualStyleBackColor = False
        '
        'btnCat20
        '
        Me.btnCat20.BackColor = System.Drawing.Color.Transparent
        Me.btnCat20.BackgroundImage = CType(resources.GetObject("btnCat20.BackgroundImage"), System.Drawing.Image)
        Me.btnCat20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat20.FlatAppearance.BorderSize = 0
        Me.btnCat20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat20.Location = New System.Drawing.Point(72, 72)
        Me.btnCat20.Name = "btnCat20"
        Me.btnCat20.Size = New System.Drawing.Size(71, 71)
        Me.btnCat20.TabIndex = 6
        Me.btnCat20.Tag = "0"
        Me.btnCat20.UseVisualStyleBackColor = False
        '
        'btnCat21
        '
        Me.btnCat21.BackColor = System.Drawing.Color.Transparent
        Me.btnCat21.BackgroundImage = CType(resources.GetObject("btnCat21.BackgroundImage"), System.Drawing.Image)
        Me.btnCat21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat21.FlatAppearance.BorderSize = 0
        Me.btnCat21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat21.Location = New System.Drawing.Point(0, 144)
        Me.btnCat21.Name = "btnCat21"
        Me.btnCat21.Size = New System.Drawing.Size(71, 71)
        Me.btnCat21.TabIndex = 5
        Me.btnCat21.Tag = "0"
        Me.btnCat21.UseVisualStyleBackColor = False
        '
        'btnCat23
        '
        Me.btnCat23.BackColor = System.Drawing.Color.Transparent
        Me.btnCat23.BackgroundImage = CType(resources.GetObject("btnCat23.BackgroundImage"), System.Drawing.Image)
        Me.btnCat23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat23.FlatAppearance.BorderSize = 0
        Me.btnCat23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat23.Location = New System.Drawing.Point(0, 216)
        Me.btnCat23.Name = "btnCat23"
        Me.btnCat23.Size = New System.Drawing.Size(71, 71)
        Me.btnCat23.TabIndex = 3
        Me.btnCat23.Tag = "0"
        Me.btnCat23.UseVisualStyleBackColor = False
        '
        'btnCat24
        '
        Me.btnCat24.BackColor = System.Drawing.Color.Transparent
        Me.btnCat24.BackgroundImage = CType(resources.GetObject("btnCat24.BackgroundImage"), System.Drawing.Image)
        Me.btnCat24.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat24.FlatAppearance.BorderSize = 0
        Me.btnCat24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat24.Location = New System.Drawing.Point(72, 216)
        Me.btnCat24.Name = "btnCat24"
        Me.btnCat24.Size = New System.Drawing.Size(71, 71)
        Me.btnCat24.TabIndex = 2
        Me.btnCat24.Tag = "0"
        Me.btnCat24.UseVisualStyleBackColor = False
        '
        'btnCat29
        '
        Me.btnCat29.BackColor = System.Drawing.Color.Transparent
        Me.btnCat29.BackgroundImage = CType(resources.GetObject("btnCat29.BackgroundImage"), System.Drawing.Image)
        Me.btnCat29.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat29.FlatAppearance.BorderSize = 0
        Me.btnCat29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat29.Location = New System.Drawing.Point(0, 432)
        Me.btnCat29.Name = "btnCat29"
        Me.btnCat29.Size = New System.Drawing.Size(71, 71)
        Me.btnCat29.TabIndex = 1
        Me.btnCat29.Tag = "0"
        Me.btnCat29.UseVisualStyleBackColor = False
        '
        'pnlCat1
        '
        Me.pnlCat1.Controls.Add(Me.btnCat13)
        Me.pnlCat1.Controls.Add(Me.btnCat8)
        Me.pnlCat1.Controls.Add(Me.btnCat14)
        Me.pnlCat1.Controls.Add(Me.btnCat11)
        Me.pnlCat1.Controls.Add(Me.btnCat12)
        Me.pnlCat1.Controls.Add(Me.btnCat16)
        Me.pnlCat1.Controls.Add(Me.btnCat2)
        Me.pnlCat1.Controls.Add(Me.btnCat3)
        Me.pnlCat1.Controls.Add(Me.btnCat4)
        Me.pnlCat1.Controls.Add(Me.btnCat5)
        Me.pnlCat1.Controls.Add(Me.btnCat6)
        Me.pnlCat1.Controls.Add(Me.btnCat7)
        Me.pnlCat1.Controls.Add(Me.btnCat9)
        Me.pnlCat1.Controls.Add(Me.btnCat10)
        Me.pnlCat1.Controls.Add(Me.btnCat15)
        Me.pnlCat1.Controls.Add(Me.btnCat1)
        Me.pnlCat1.Location = New System.Drawing.Point(173, 118)
        Me.pnlCat1.Name = "pnlCat1"
        Me.pnlCat1.Size = New System.Drawing.Size(143, 576)
        Me.pnlCat1.TabIndex = 1
        '
        'btnCat13
        '
        Me.btnCat13.BackColor = System.Drawing.Color.Transparent
        Me.btnCat13.BackgroundImage = CType(resources.GetObject("btnCat13.BackgroundImage"), System.Drawing.Image)
        Me.btnCat13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat13.FlatAppearance.BorderSize = 0
        Me.btnCat13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat13.Location = New System.Drawing.Point(0, 432)
        Me.btnCat13.Name = "btnCat13"
        Me.btnCat13.Size = New System.Drawing.Size(71, 71)
        Me.btnCat13.TabIndex = 14
        Me.btnCat13.Tag = "0"
        Me.btnCat13.UseVisualStyleBackColor = False
        '
        'btnCat8
        '
        Me.btnCat8.BackColor = System.Drawing.Color.Transparent
        Me.btnCat8.BackgroundImage = CType(resources.GetObject("btnCat8.BackgroundImage"), System.Drawing.Image)
        Me.btnCat8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat8.FlatAppearance.BorderSize = 0
        Me.btnCat8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat8.Location = New System.Drawing.Point(72, 216)
        Me.btnCat8.Name = "btnCat8"
        Me.btnCat8.Size = New System.Drawing.Size(71, 71)
        Me.btnCat8.TabIndex = 4
        Me.btnCat8.Tag = "0"
        Me.btnCat8.UseVisualStyleBackColor = False
        '
        'btnCat14
        '
        Me.btnCat14.BackColor = System.Drawing.Color.Transparent
        Me.btnCat14.BackgroundImage = CType(resources.GetObject("btnCat14.BackgroundImage"), System.Drawing.Image)
        Me.btnCat14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat14.FlatAppearance.BorderSize = 0
        Me.btnCat14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat14.Location = New System.Drawing.Point(72, 432)
        Me.btnCat14.Name = "btnCat14"
        Me.btnCat14.Size = New System.Drawing.Size(71, 71)
        Me.btnCat14.TabIndex = 13
        Me.btnCat14.Tag = "0"
        Me.btnCat14.UseVisualStyleBackColor = False
        '
        'btnCat11
        '
        Me.btnCat11.BackColor = System.Drawing.Color.Transparent
        Me.btnCat11.BackgroundImage = CType(resources.GetObject("btnCat11.BackgroundImage"), System.Drawing.Image)
        Me.btnCat11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat11.FlatAppearance.BorderSize = 0
        Me.btnCat11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat11.Location = New System.Drawing.Point(0, 360)
        Me.btnCat11.Name = "btnCat11"
        Me.btnCat11.Size = New System.Drawing.Size(71, 71)
        Me.btnCat11.TabIndex = 12
        Me.btnCat11.Tag = "0"
        Me.btnCat11.UseVisualStyleBackColor = False
        '
        'btnCat12
        '
        Me.btnCat12.BackColor = System.Drawing.Color.Transparent
        Me.btnCat12.BackgroundImage = CType(resources.GetObject("btnCat12.BackgroundImage"), System.Drawing.Image)
        Me.btnCat12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat12.FlatAppearance.BorderSize = 0
        Me.btnCat12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat12.Location = New System.Drawing.Point(72, 360)
        Me.btnCat12.Name = "btnCat12"
        Me.btnCat12.Size = New System.Drawing.Size(71, 71)
        Me.btnCat12.TabIndex = 11
        Me.btnCat12.Tag = "0"
        Me.btnCat12.UseVisualStyleBackColor = False
        '
        'btnCat16
        '
        Me.btnCat16.BackColor = System.Drawing.Color.Transparent
        Me.btnCat16.BackgroundImage = CType(resources.GetObject("btnCat16.BackgroundImage"), System.Drawing.Image)
        Me.btnCat16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat16.FlatAppearance.BorderSize = 0
        Me.btnCat16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat16.Location = New System.Drawing.Point(72, 504)
        Me.btnCat16.Name = "btnCat16"
        Me.btnCat16.Size = New System.Drawing.Size(71, 71)
        Me.btnCat16.TabIndex = 10
        Me.btnCat16.Tag = "0"
        Me.btnCat16.UseVisualStyleBackColor = False
        '
        'btnCat2
        '
        Me.btnCat2.BackColor = System.Drawing.Color.Transparent
        Me.btnCat2.BackgroundImage = CType(resources.GetObject("btnCat2.BackgroundImage"), System.Drawing.Image)
        Me.btnCat2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat2.FlatAppearance.BorderSize = 0
        Me.btnCat2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat2.Location = New System.Drawing.Point(72, 0)
        Me.btnCat2.Name = "btnCat2"
        Me.btnCat2.Size = New System.Drawing.Size(71, 71)
        Me.btnCat2.TabIndex = 10
        Me.btnCat2.Tag = "0"
        Me.btnCat2.UseVisualStyleBackColor = False
        '
        'btnCat3
        '
        Me.btnCat3.BackColor = System.Drawing.Color.Transparent
        Me.btnCat3.BackgroundImage = CType(resources.GetObject("btnCat3.BackgroundImage"), System.Drawing.Image)
        Me.btnCat3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat3.FlatAppearance.BorderSize = 0
        Me.btnCat3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat3.Location = New System.Drawing.Point(0, 72)
        Me.btnCat3.Name = "btnCat3"
        Me.btnCat3.Size = New System.Drawing.Size(71, 71)
        Me.btnCat3.TabIndex = 9
        Me.btnCat3.Tag = "0"
        Me.btnCat3.UseVisualStyleBackColor = False
        '
        'btnCat4
        '
        Me.btnCat4.BackColor = System.Drawing.Color.Transparent
        Me.btnCat4.BackgroundImage = CType(resources.GetObject("btnCat4.BackgroundImage"), System.Drawing.Image)
        Me.btnCat4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat4.FlatAppearance.BorderSize = 0
        Me.btnCat4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat4.Location = New System.Drawing.Point(72, 72)
        Me.btnCat4.Name = "btnCat4"
        Me.btnCat4.Size = New System.Drawing.Size(71, 71)
        Me.btnCat4.TabIndex = 8
        Me.btnCat4.Tag = "0"
        Me.btnCat4.UseVisualStyleBackColor = False
        '
        'btnCat5
        '
        Me.btnCat5.BackColor = System.Drawing.Color.Transparent
        Me.btnCat5.BackgroundImage = CType(resources.GetObject("btnCat5.BackgroundImage"), System.Drawing.Image)
        Me.btnCat5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat5.FlatAppearance.BorderSize = 0
        Me.btnCat5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat5.Location = New System.Drawing.Point(0, 144)
        Me.btnCat5.Name = "btnCat5"
        Me.btnCat5.Size = New System.Drawing.Size(71, 71)
        Me.btnCat5.TabIndex = 7
        Me.btnCat5.Tag = "0"
        Me.btnCat5.UseVisualStyleBackColor = False
        '
        'btnCat6
        '
        Me.btnCat6.BackColor = System.Drawing.Color.Transparent
        Me.btnCat6.BackgroundImage = CType(resources.GetObject("btnCat6.BackgroundImage"), System.Drawing.Image)
        Me.btnCat6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat6.FlatAppearance.BorderSize = 0
        Me.btnCat6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat6.Location = New System.Drawing.Point(72, 144)
        Me.btnCat6.Name = "btnCat6"
        Me.btnCat6.Size = New System.Drawing.Size(71, 71)
        Me.btnCat6.TabIndex = 6
        Me.btnCat6.Tag = "0"
        Me.btnCat6.UseVisualStyleBackColor = False
        '
        'btnCat7
        '
        Me.btnCat7.BackColor = System.Drawing.Color.Transparent
        Me.btnCat7.BackgroundImage = CType(resources.GetObject("btnCat7.BackgroundImage"), System.Drawing.Image)
        Me.btnCat7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat7.FlatAppearance.BorderSize = 0
        Me.btnCat7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat7.Location = New System.Drawing.Point(0, 216)
        Me.btnCat7.Name = "btnCat7"
        Me.btnCat7.Size = New System.Drawing.Size(71, 71)
        Me.btnCat7.TabIndex = 5
        Me.btnCat7.Tag = "0"
        Me.btnCat7.UseVisualStyleBackColor = False
        '
        'btnCat9
        '
        Me.btnCat9.BackColor = System.Drawing.Color.Transparent
        Me.btnCat9.BackgroundImage = CType(resources.GetObject("btnCat9.BackgroundImage"), System.Drawing.Image)
        Me.btnCat9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat9.FlatAppearance.BorderSize = 0
        Me.btnCat9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat9.Location = New System.Drawing.Point(0, 288)
        Me.btnCat9.Name = "btnCat9"
        Me.btnCat9.Size = New System.Drawing.Size(71, 71)
        Me.btnCat9.TabIndex = 3
        Me.btnCat9.Tag = "0"
        Me.btnCat9.UseVisualStyleBackColor = False
        '
        'btnCat10
        '
        Me.btnCat10.BackColor = System.Drawing.Color.Transparent
        Me.btnCat10.BackgroundImage = CType(resources.GetObject("btnCat10.BackgroundImage"), System.Drawing.Image)
        Me.btnCat10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat10.FlatAppearance.BorderSize = 0
        Me.btnCat10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat10.Location = New System.Drawing.Point(72, 288)
        Me.btnCat10.Name = "btnCat10"
        Me.btnCat10.Size = New System.Drawing.Size(71, 71)
        Me.btnCat10.TabIndex = 2
        Me.btnCat10.Tag = "0"
        Me.btnCat10.UseVisualStyleBackColor = False
        '
        'btnCat15
        '
        Me.btnCat15.BackColor = System.Drawing.Color.Transparent
        Me.btnCat15.BackgroundImage = CType(resources.GetObject("btnCat15.BackgroundImage"), System.Drawing.Image)
        Me.btnCat15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat15.FlatAppearance.BorderSize = 0
        Me.btnCat15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat15.Location = New System.Drawing.Point(0, 504)
        Me.btnCat15.Name = "btnCat15"
        Me.btnCat15.Size = New System.Drawing.Size(71, 71)
        Me.btnCat15.TabIndex = 1
        Me.btnCat15.Tag = "0"
        Me.btnCat15.UseVisualStyleBackColor = False
        '
        'btnCat1
        '
        Me.btnCat1.BackColor = System.Drawing.Color.Transparent
        Me.btnCat1.BackgroundImage = CType(resources.GetObject("btnCat1.BackgroundImage"), System.Drawing.Image)
        Me.btnCat1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCat1.FlatAppearance.BorderSize = 0
        Me.btnCat1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCat1.Location = New System.Drawing.Point(0, 0)
        Me.btnCat1.Name = "btnCat1"
        Me.btnCat1.Size = New System.Drawing.Size(71, 71)
        Me.btnCat1.TabIndex = 1
        Me.btnCat1.Tag = "0"
        Me.btnCat1.UseVisualStyleBackColor = False
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.Panel3)
        Me.pnlMain.Controls.Add(Me.Panel2)
        Me.pnlMain.Controls.Add(Me.Button13)
        Me.pnlMain.Location = New System.Drawing.Point(3, 3)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(1018, 762)
        Me.pnlMain.TabIndex = 4
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Transparent
        Me.Button11.BackgroundImage = My.Resources.Resources.menu_orange
        Me.Button11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button11.FlatAppearance.BorderSize = 0
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(3, 75)
        Me.Button11.Margin = New System.Windows.Forms.Padding(1)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(115, 90)
        Me.Button11.TabIndex = 38
        Me.Button11.Tag = "btnColorOrange"
        Me.Button11.Text = "Menu Categories (Create / Edit)"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.menu_orange
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(3, 168)
        Me.Button2.Margin = New System.Windows.Forms.Padding(1)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(115, 90)
        Me.Button2.TabIndex = 48
        Me.Button2.Tag = "btnColorOrange"
        Me.Button2.Text = "Price Level Setup"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.menu_orange
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(121, 168)
        Me.Button3.Margin = New System.Windows.Forms.Padding(1)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(115, 90)
        Me.Button3.TabIndex = 49
        Me.Button3.Tag = "btnColorOrange"
        Me.Button3.Text = "Add A Modifier Set To A Menu Option"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'pnlMenu
        '
        Me.pnlMenu.Controls.Add(Me.btnResetSize)
        Me.pnlMenu.Controls.Add(Me.btnExpand)
        Me.pnlMenu.Controls.Add(Me.Panel1)
        Me.pnlMenu.Controls.Add(Me.btnMenuCategories)
        Me.pnlMenu.Controls.Add(Me.btnOption)
        Me.pnlMenu.Controls.Add(Me.Button6)
        Me.pnlMenu.Controls.Add(Me.btnMoveItem)
        Me.pnlMenu.Controls.Add(Me.Button5)
        Me.pnlMenu.Controls.Add(Me.Label5)
        Me.pnlMenu.Controls.Add(Me.Label4)
        Me.pnlMenu.Location = New System.Drawing.Point(3, 3)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(1018, 762)
        Me.pnlMenu.TabIndex = 5
        Me.pnlMenu.Visible = False
        '
        'btnResetSize
        '
        Me.btnResetSize.BackColor = System.Drawing.Color.Transparent
        Me.btnResetSize.BackgroundImage = CType(resources.GetObject("btnResetSize.BackgroundImage"), System.Drawing.Image)
        Me.btnResetSize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnResetSize.FlatAppearance.BorderSize = 0
        Me.btnResetSize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnResetSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetSize.Location = New System.Drawing.Point(236, 672)
        Me.btnResetSize.Name = "btnResetSize"
        Me.btnResetSize.Size = New System.Drawing.Size(115, 90)
        Me.btnResetSize.TabIndex = 44
        Me.btnResetSize.Tag = "btnColorOrange"
        Me.btnResetSize.Text = "Reset Size"
        Me.btnResetSize.UseVisualStyleBackColor = False
        '
        'btnExpand
        '
        Me.btnExpand.BackColor = System.Drawing.Color.Transparent
        Me.btnExpand.BackgroundImage = CType(resources.GetObject("btnExpand.BackgroundImage"), System.Drawing.Image)
        Me.btnExpand.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExpand.FlatAppearance.BorderSize = 0
        Me.btnExpand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExpand.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExpand.Location = New System.Drawing.Point(118, 672)
        Me.btnExpand.Name = "btnExpand"
        Me.btnExpand.Size = New System.Drawing.Size(115, 90)
        Me.btnExpand.TabIndex = 43
        Me.btnExpand.Tag = "btnColorOrange"
        Me.btnExpand.Text = "Merge Buttons"
        Me.btnExpand.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.pnlCatItem)
        Me.Panel1.Controls.Add(Me.pnlItems)
        Me.Panel1.Location = New System.Drawing.Point(182, 75)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(654, 576)
        Me.Panel1.TabIndex = 42
        '
        'pnlCatItem
        '
        Me.pnlCatItem.Controls.Add(Me.btnCatItem15)
        Me.pnlCatItem.Controls.Add(Me.btnCatItem16)
        Me.pnlCatItem.Controls.Add(Me.btnCatItem13)
        Me.pnlCatItem.Controls.Add(Me.btnCatItem8)
        Me.pnlCatItem.Controls.Add(Me.btnCatItem14)
        Me.pnlCatItem.Controls.Add(Me.btnCatItem11)
        Me.pnlCatItem.Controls.Add(Me.btnCatItem12)
        Me.pnlCatItem.Controls.Add(Me.btnCatItem2)
        Me.pnlCatItem.Controls.Add(Me.btnCatItem3)
        Me.pnlCatItem.Controls.Add(Me.btnCatItem4)
        Me.pnlCatItem.Controls.Add(Me.btnCatItem5)
        Me.pnlCatItem.Controls.Add(Me.btnCatItem6)
        Me.pnlCatItem.Controls.Add(Me.btnCatItem7)
        Me.pnlCatItem.Controls.Add(Me.btnCatItem9)
        Me.pnlCatItem.Controls.Add(Me.btnCatItem10)
        Me.pnlCatItem.Controls.Add(Me.btnCatItem1)
        Me.pnlCatItem.Location = New System.Drawing.Point(0, 0)
        Me.pnlCatItem.Name = "pnlCatItem"
        Me.pnlCatItem.Size = New System.Drawing.Size(143, 576)
        Me.pnlCatItem.TabIndex = 0
        '
        'btnCatItem15
        '
        Me.btnCatItem15.BackColor = System.Drawing.Color.Transparent
        Me.btnCatItem15.BackgroundImage = CType(resources.GetObject("btnCatItem15.BackgroundImage"), System.Drawing.Image)
        Me.btnCatItem15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCatItem15.FlatAppearance.BorderSize = 0
        Me.btnCatItem15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCatItem15.Location = New System.Drawing.Point(0, 504)
        Me.btnCatItem15.Name = "btnCatItem15"
        Me.btnCatItem15.Size = New System.Drawing.Size(71, 71)
        Me.btnCatItem15.TabIndex = 16
        Me.btnCatItem15.Text = "Button295"
        Me.btnCatItem15.UseVisualStyleBackColor = False
        '
        'btnCatItem16
        '
        Me.btnCatItem16.BackColor = System.Drawing.Color.Transparent
        Me.btnCatItem16.BackgroundImage = CType(resources.GetObject("btnCatItem16.BackgroundImage"), System.Drawing.Image)
        Me.btnCatItem16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCatItem16.FlatAppearance.BorderSize = 0
        Me.btnCatItem16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCatItem16.Location = New System.Drawing.Point(72, 504)
        Me.btnCatItem16.Name = "btnCatItem16"
        Me.btnCatItem16.Size = New System.Drawing.Size(71, 71)
        Me.btnCatItem16.TabIndex = 15
        Me.btnCatItem16.Text = "Button296"
        Me.btnCatItem16.UseVisualStyleBackColor = False
        '
        'btnCatItem13
        '
        Me.btnCatItem13.BackColor = System.Drawing.Color.Transparent
        Me.btnCatItem13.BackgroundImage = CType(resources.GetObject("btnCatItem13.BackgroundImage"), System.Drawing.Image)
        Me.btnCatItem13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCatItem13.FlatAppearance.BorderSize = 0
        Me.btnCatItem13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCatItem13.Location = New System.Drawing.Point(0, 432)
        Me.btnCatItem13.Name = "btnCatItem13"
        Me.btnCatItem13.Size = New System.Drawing.Size(71, 71)
        Me.btnCatItem13.TabIndex = 14
        Me.btnCatItem13.Text = "Button295"
        Me.btnCatItem13.UseVisualStyleBackColor = False
        '
        'btnCatItem8
        '
        Me.btnCatItem8.BackColor = System.Drawing.Color.Transparent
        Me.btnCatItem8.BackgroundImage = CType(resources.GetObject("btnCatItem8.BackgroundImage"), System.Drawing.Image)
        Me.btnCatItem8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCatItem8.FlatAppearance.BorderSize = 0
        Me.btnCatItem8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCatItem8.Location = New System.Drawing.Point(72, 216)
        Me.btnCatItem8.Name = "btnCatItem8"
        Me.btnCatItem8.Size = New System.Drawing.Size(71, 71)
        Me.btnCatItem8.TabIndex = 4
        Me.btnCatItem8.Text = "Button286"
        Me.btnCatItem8.UseVisualStyleBackColor = False
        '
        'btnCatItem14
        '
        Me.btnCatItem14.BackColor = System.Drawing.Color.Transparent
        Me.btnCatItem14.BackgroundImage = CType(resources.GetObject("btnCatItem14.BackgroundImage"), System.Drawing.Image)
        Me.btnCatItem14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCatItem14.FlatAppearance.BorderSize = 0
        Me.btnCatItem14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCatItem14.Location = New System.Drawing.Point(72, 432)
        Me.btnCatItem14.Name = "btnCatItem14"
        Me.btnCatItem14.Size = New System.Drawing.Size(71, 71)
        Me.btnCatItem14.TabIndex = 13
        Me.btnCatItem14.Text = "Button296"
        Me.btnCatItem14.UseVisualStyleBackColor = False
        '
        'btnCatItem11
        '
        Me.btnCatItem11.BackColor = System.Drawing.Color.Transparent
        Me.btnCatItem11.BackgroundImage = CType(resources.GetObject("btnCatItem11.BackgroundImage"), System.Drawing.Image)
        Me.btnCatItem11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCatItem11.FlatAppearance.BorderSize = 0
        Me.btnCatItem11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCatItem11.Location = New System.Drawing.Point(0, 360)
        Me.btnCatItem11.Name = "btnCatItem11"
        Me.btnCatItem11.Size = New System.Drawing.Size(71, 71)
        Me.btnCatItem11.TabIndex = 12
        Me.btnCatItem11.Text = "Button293"
        Me.btnCatItem11.UseVisualStyleBackColor = False
        '
        'btnCatItem12
        '
        Me.btnCatItem12.BackColor = System.Drawing.Color.Transparent
        Me.btnCatItem12.BackgroundImage = CType(resources.GetObject("btnCatItem12.BackgroundImage"), System.Drawing.Image)
        Me.btnCatItem12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCatItem12.FlatAppearance.BorderSize = 0
        Me.btnCatItem12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCatItem12.Location = New System.Drawing.Point(72, 360)
        Me.btnCatItem12.Name = "btnCatItem12"
        Me.btnCatItem12.Size = New System.Drawing.Size(71, 71)
        Me.btnCatItem12.TabIndex = 11
        Me.btnCatItem12.Text = "Button294"
        Me.btnCatItem12.UseVisualStyleBackColor = False
        '
        'btnCatItem2
        '
        Me.btnCatItem2.BackColor = System.Drawing.Color.Transparent
        Me.btnCatItem2.BackgroundImage = CType(resources.GetObject("btnCatItem2.BackgroundImage"), System.Drawing.Image)
        Me.btnCatItem2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCatItem2.FlatAppearance.BorderSize = 0
        Me.btnCatItem2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCatItem2.Location = New System.Drawing.Point(72, 0)
        Me.btnCatItem2.Name = "btnCatItem2"
        Me.btnCatItem2.Size = New System.Drawing.Size(71, 71)
        Me.btnCatItem2.TabIndex = 10
        Me.btnCatItem2.Text = "Button292"
        Me.btnCatItem2.UseVisualStyleBackColor = False
        '
        'btnCatItem3
        '
        Me.btnCatItem3.BackColor = System.Drawing.Color.Transparent
        Me.btnCatItem3.BackgroundImage = CType(resources.GetObject("btnCatItem3.BackgroundImage"), System.Drawing.Image)
        Me.btnCatItem3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCatItem3.FlatAppearance.BorderSize = 0
        Me.btnCatItem3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCatItem3.Location = New System.Drawing.Point(0, 72)
        Me.btnCatItem3.Name = "btnCatItem3"
        Me.btnCatItem3.Size = New System.Drawing.Size(71, 71)
        Me.btnCatItem3.TabIndex = 9
        Me.btnCatItem3.Text = "Button291"
        Me.btnCatItem3.UseVisualStyleBackColor = False
        '
        'btnCatItem4
        '
        Me.btnCatItem4.BackColor = System.Drawing.Color.Transparent
        Me.btnCatItem4.BackgroundImage = CType(resources.GetObject("btnCatItem4.BackgroundImage"), System.Drawing.Image)
        Me.btnCatItem4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCatItem4.FlatAppearance.BorderSize = 0
        Me.btnCatItem4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCatItem4.Location = New System.Drawing.Point(72, 72)
        Me.btnCatItem4.Name = "btnCatItem4"
        Me.btnCatItem4.Size = New System.Drawing.Size(71, 71)
        Me.btnCatItem4.TabIndex = 8
        Me.btnCatItem4.Text = "Button290"
        Me.btnCatItem4.UseVisualStyleBackColor = False
        '
        'btnCatItem5
        '
        Me.btnCatItem5.BackColor = System.Drawing.Color.Transparent
        Me.btnCatItem5.BackgroundImage = CType(resources.GetObject("btnCatItem5.BackgroundImage"), System.Drawing.Image)
        Me.btnCatItem5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCatItem5.FlatAppearance.BorderSize = 0
        Me.btnCatItem5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCatItem5.Location = New System.Drawing.Point(0, 144)
        Me.btnCatItem5.Name = "btnCatItem5"
        Me.btnCatItem5.Size = New System.Drawing.Size(71, 71)
        Me.btnCatItem5.TabIndex = 7
        Me.btnCatItem5.Text = "Button289"
        Me.btnCatItem5.UseVisualStyleBackColor = False
        '
        'btnCatItem6
        '
        Me.btnCatItem6.BackColor = System.Drawing.Color.Transparent
        Me.btnCatItem6.BackgroundImage = CType(resources.GetObject("btnCatItem6.BackgroundImage"), System.Drawing.Image)
        Me.btnCatItem6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCatItem6.FlatAppearance.BorderSize = 0
        Me.btnCatItem6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCatItem6.Location = New System.Drawing.Point(72, 144)
        Me.btnCatItem6.Name = "btnCatItem6"
        Me.btnCatItem6.Size = New System.Drawing.Size(71, 71)
        Me.btnCatItem6.TabIndex = 6
        Me.btnCatItem6.Text = "Button288"
        Me.btnCatItem6.UseVisualStyleBackColor = False
        '
        'btnCatItem7
        '
        Me.btnCatItem7.BackColor = System.Drawing.Color.Transparent
        Me.btnCatItem7.BackgroundImage = CType(resources.GetObject("btnCatItem7.BackgroundImage"), System.Drawing.Image)
        Me.btnCatItem7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCatItem7.FlatAppearance.BorderSize = 0
        Me.btnCatItem7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCatItem7.Location = New System.Drawing.Point(0, 216)
        Me.btnCatItem7.Name = "btnCatItem7"
        Me.btnCatItem7.Size = New System.Drawing.Size(71, 71)
        Me.btnCatItem7.TabIndex = 5
        Me.btnCatItem7.Text = "Button287"
        Me.btnCatItem7.UseVisualStyleBackColor = False
        '
        'btnCatItem9
        '
        Me.btnCatItem9.BackColor = System.Drawing.Color.Transparent
        Me.btnCatItem9.BackgroundImage = CType(resources.GetObject("btnCatItem9.BackgroundImage"), System.Drawing.Image)
        Me.btnCatItem9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCatItem9.FlatAppearance.BorderSize = 0
        Me.btnCatItem9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCatItem9.Location = New System.Drawing.Point(0, 288)
        Me.btnCatItem9.Name = "btnCatItem9"
        Me.btnCatItem9.Size = New System.Drawing.Size(71, 71)
        Me.btnCatItem9.TabIndex = 3
        Me.btnCatItem9.Text = "Button285"
        Me.btnCatItem9.UseVisualStyleBackColor = False
        '
        'btnCatItem10
        '
        Me.btnCatItem10.BackColor = System.Drawing.Color.Transparent
        Me.btnCatItem10.BackgroundImage = CType(resources.GetObject("btnCatItem10.BackgroundImage"), System.Drawing.Image)
        Me.btnCatItem10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCatItem10.FlatAppearance.BorderSize = 0
        Me.btnCatItem10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCatItem10.Location = New System.Drawing.Point(72, 288)
        Me.btnCatItem10.Name = "btnCatItem10"
        Me.btnCatItem10.Size = New System.Drawing.Size(71, 71)
        Me.btnCatItem10.TabIndex = 2
        Me.btnCatItem10.Text = "Button284"
        Me.btnCatItem10.UseVisualStyleBackColor = False
        '
        'btnCatItem1
        '
        Me.btnCatItem1.BackColor = System.Drawing.Color.Transparent
        Me.btnCatItem1.BackgroundImage = CType(resources.GetObject("btnCatItem1.BackgroundImage"), System.Drawing.Image)
        Me.btnCatItem1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCatItem1.FlatAppearance.BorderSize = 0
        Me.btnCatItem1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCatItem1.Location = New System.Drawing.Point(0, 0)
        Me.btnCatItem1.Name = "btnCatItem1"
        Me.btnCatItem1.Size = New System.Drawing.Size(71, 71)
        Me.btnCatItem1.TabIndex = 1
        Me.btnCatItem1.Text = "Button282"
        Me.btnCatItem1.UseVisualStyleBackColor = False
        '
        'pnlItems
        '
        Me.pnlItems.Controls.Add(Me.btnMenu55)
        Me.pnlItems.Controls.Add(Me.btnMenu56)
        Me.pnlItems.Controls.Add(Me.btnMenu53)
        Me.pnlItems.Controls.Add(Me.btnMenu54)
        Me.pnlItems.Controls.Add(Me.btnMenu51)
        Me.pnlItems.Controls.Add(Me.btnMenu52)
        Me.pnlItems.Controls.Add(Me.btnMenu49)
        Me.pnlItems.Controls.Add(Me.btnMenu50)
        Me.pnlItems.Controls.Add(Me.btnMenu47)
        Me.pnlItems.Controls.Add(Me.btnMenu48)
        Me.pnlItems.Controls.Add(Me.btnMenu45)
        Me.pnlItems.Controls.Add(Me.btnMenu46)
        Me.pnlItems.Controls.Add(Me.btnMenu43)
        Me.pnlItems.Controls.Add(Me.btnMenu44)
        Me.pnlItems.Controls.Add(Me.btnMenu41)
        Me.pnlItems.Controls.Add(Me.btnMenu42)
        Me.pnlItems.Controls.Add(Me.btnMenu39)
        Me.pnlItems.Controls.Add(Me.btnMenu40)
        Me.pnlItems.Controls.Add(Me.btnMenu38)
        Me.pnlItems.Controls.Add(Me.btnMenu37)
        Me.pnlItems.Controls.Add(Me.btnMenu36)
        Me.pnlItems.Controls.Add(Me.btnMenu34)
        Me.pnlItems.Controls.Add(Me.btnMenu35)
        Me.pnlItems.Controls.Add(Me.btnMenu33)
        Me.pnlItems.Controls.Add(Me.btnMenu32)
        Me.pnlItems.Controls.Add(Me.btnMenu29)
        Me.pnlItems.Controls.Add(Me.btnMenu30)
        Me.pnlItems.Controls.Add(Me.btnMenu28)
        Me.pnlItems.Controls.Add(Me.btnMenu27)
        Me.pnlItems.Controls.Add(Me.btnMenu24)
        Me.pnlItems.Controls.Add(Me.btnMenu25)
        Me.pnlItems.Controls.Add(Me.btnMenu23)
        Me.pnlItems.Controls.Add(Me.btnMenu22)
        Me.pnlItems.Controls.Add(Me.btnMenu19)
        Me.pnlItems.Controls.Add(Me.btnMenu20)
        Me.pnlItems.Controls.Add(Me.btnMenu18)
        Me.pnlItems.Controls.Add(Me.btnMenu17)
        Me.pnlItems.Controls.Add(Me.btnMenu14)
        Me.pnlItems.Controls.Add(Me.btnMenu15)
        Me.pnlItems.Controls.Add(Me.btnMenu13)
        Me.pnlItems.Controls.Add(Me.btnMenu12)
        Me.pnlItems.Controls.Add(Me.btnMenu9)
        Me.pnlItems.Controls.Add(Me.btnMenu10)
        Me.pnlItems.Controls.Add(Me.btnMenu8)
        Me.pnlItems.Controls.Add(Me.btnMenu7)
        Me.pnlItems.Controls.Add(Me.btnMenu31)
        Me.pnlItems.Controls.Add(Me.btnMenu26)
        Me.pnlItems.Controls.Add(Me.btnMenu21)
        Me.pnlItems.Controls.Add(Me.btnMenu16)
        Me.pnlItems.Controls.Add(Me.btnMenu11)
        Me.pnlItems.Controls.Add(Me.btnMenu6)
        Me.pnlItems.Controls.Add(Me.btnMenu4)
        Me.pnlItems.Controls.Add(Me.btnMenu5)
        Me.pnlItems.Controls.Add(Me.btnMenu3)
        Me.pnlItems.Controls.Add(Me.btnMenu1)
        Me.pnlItems.Controls.Add(Me.btnMenu2)
        Me.pnlItems.Location = New System.Drawing.Point(150, 0)
        Me.pnlItems.Name = "pnlItems"
        Me.pnlItems.Size = New System.Drawing.Size(504, 576)
        Me.pnlItems.TabIndex = 1
        '
        'btnMenu55
        '
        Me.btnMenu55.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu55.BackgroundImage = CType(resources.GetObject("btnMenu55.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu55.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu55.FlatAppearance.BorderSize = 0
        Me.btnMenu55.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu55.Location = New System.Drawing.Point(360, 504)
        Me.btnMenu55.Name = "btnMenu55"
        Me.btnMenu55.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu55.TabIndex = 58
        Me.btnMenu55.Tag = "btnColorLightGray"
        Me.btnMenu55.Text = "Button282"
        Me.btnMenu55.UseVisualStyleBackColor = False
        Me.btnMenu55.Visible = False
        '
        'btnMenu56
        '
        Me.btnMenu56.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu56.BackgroundImage = CType(resources.GetObject("btnMenu56.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu56.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu56.FlatAppearance.BorderSize = 0
        Me.btnMenu56.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu56.Location = New System.Drawing.Point(432, 504)
        Me.btnMenu56.Name = "btnMenu56"
        Me.btnMenu56.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu56.TabIndex = 57
        Me.btnMenu56.Tag = "btnColorLightGray"
        Me.btnMenu56.Text = "Button282"
        Me.btnMenu56.UseVisualStyleBackColor = False
        Me.btnMenu56.Visible = False
        '
        'btnMenu53
        '
        Me.btnMenu53.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu53.BackgroundImage = CType(resources.GetObject("btnMenu53.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu53.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu53.FlatAppearance.BorderSize = 0
        Me.btnMenu53.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu53.Location = New System.Drawing.Point(360, 432)
        Me.btnMenu53.Name = "btnMenu53"
        Me.btnMenu53.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu53.TabIndex = 56
        Me.btnMenu53.Tag = "btnColorLightGray"
        Me.btnMenu53.Text = "Button282"
        Me.btnMenu53.UseVisualStyleBackColor = False
        Me.btnMenu53.Visible = False
        '
        'btnMenu54
        '
        Me.btnMenu54.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu54.BackgroundImage = CType(resources.GetObject("btnMenu54.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu54.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu54.FlatAppearance.BorderSize = 0
        Me.btnMenu54.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu54.Location = New System.Drawing.Point(432, 432)
        Me.btnMenu54.Name = "btnMenu54"
        Me.btnMenu54.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu54.TabIndex = 55
        Me.btnMenu54.Tag = "btnColorLightGray"
        Me.btnMenu54.Text = "Button282"
        Me.btnMenu54.UseVisualStyleBackColor = False
        Me.btnMenu54.Visible = False
        '
        'btnMenu51
        '
        Me.btnMenu51.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu51.BackgroundImage = CType(resources.GetObject("btnMenu51.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu51.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu51.FlatAppearance.BorderSize = 0
        Me.btnMenu51.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu51.Location = New System.Drawing.Point(360, 360)
        Me.btnMenu51.Name = "btnMenu51"
        Me.btnMenu51.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu51.TabIndex = 54
        Me.btnMenu51.Tag = "btnColorLightGray"
        Me.btnMenu51.Text = "Button282"
        Me.btnMenu51.UseVisualStyleBackColor = False
        Me.btnMenu51.Visible = False
        '
        'btnMenu52
        '
        Me.btnMenu52.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu52.BackgroundImage = CType(resources.GetObject("btnMenu52.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu52.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu52.FlatAppearance.BorderSize = 0
        Me.btnMenu52.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu52.Location = New System.Drawing.Point(432, 360)
        Me.btnMenu52.Name = "btnMenu52"
        Me.btnMenu52.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu52.TabIndex = 53
        Me.btnMenu52.Tag = "btnColorLightGray"
        Me.btnMenu52.Text = "Button282"
        Me.btnMenu52.UseVisualStyleBackColor = False
        Me.btnMenu52.Visible = False
        '
        'btnMenu49
        '
        Me.btnMenu49.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu49.BackgroundImage = CType(resources.GetObject("btnMenu49.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu49.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu49.FlatAppearance.BorderSize = 0
        Me.btnMenu49.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu49.Location = New System.Drawing.Point(360, 288)
        Me.btnMenu49.Name = "btnMenu49"
        Me.btnMenu49.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu49.TabIndex = 52
        Me.btnMenu49.Tag = "btnColorLightGray"
        Me.btnMenu49.Text = "Button282"
        Me.btnMenu49.UseVisualStyleBackColor = False
        Me.btnMenu49.Visible = False
        '
        'btnMenu50
        '
        Me.btnMenu50.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu50.BackgroundImage = CType(resources.GetObject("btnMenu50.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu50.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu50.FlatAppearance.BorderSize = 0
        Me.btnMenu50.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu50.Location = New System.Drawing.Point(432, 288)
        Me.btnMenu50.Name = "btnMenu50"
        Me.btnMenu50.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu50.TabIndex = 51
        Me.btnMenu50.Tag = "btnColorLightGray"
        Me.btnMenu50.Text = "Button282"
        Me.btnMenu50.UseVisualStyleBackColor = False
        Me.btnMenu50.Visible = False
        '
        'btnMenu47
        '
        Me.btnMenu47.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu47.BackgroundImage = CType(resources.GetObject("btnMenu47.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu47.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu47.FlatAppearance.BorderSize = 0
        Me.btnMenu47.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu47.Location = New System.Drawing.Point(360, 216)
        Me.btnMenu47.Name = "btnMenu47"
        Me.btnMenu47.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu47.TabIndex = 50
        Me.btnMenu47.Tag = "btnColorLightGray"
        Me.btnMenu47.Text = "Button282"
        Me.btnMenu47.UseVisualStyleBackColor = False
        Me.btnMenu47.Visible = False
        '
        'btnMenu48
        '
        Me.btnMenu48.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu48.BackgroundImage = CType(resources.GetObject("btnMenu48.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu48.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu48.FlatAppearance.BorderSize = 0
        Me.btnMenu48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu48.Location = New System.Drawing.Point(432, 216)
        Me.btnMenu48.Name = "btnMenu48"
        Me.btnMenu48.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu48.TabIndex = 49
        Me.btnMenu48.Tag = "btnColorLightGray"
        Me.btnMenu48.Text = "Button282"
        Me.btnMenu48.UseVisualStyleBackColor = False
        Me.btnMenu48.Visible = False
        '
        'btnMenu45
        '
        Me.btnMenu45.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu45.BackgroundImage = CType(resources.GetObject("btnMenu45.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu45.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu45.FlatAppearance.BorderSize = 0
        Me.btnMenu45.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu45.Location = New System.Drawing.Point(360, 144)
        Me.btnMenu45.Name = "btnMenu45"
        Me.btnMenu45.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu45.TabIndex = 48
        Me.btnMenu45.Tag = "btnColorLightGray"
        Me.btnMenu45.Text = "Button282"
        Me.btnMenu45.UseVisualStyleBackColor = False
        Me.btnMenu45.Visible = False
        '
        'btnMenu46
        '
        Me.btnMenu46.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu46.BackgroundImage = CType(resources.GetObject("btnMenu46.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu46.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu46.FlatAppearance.BorderSize = 0
        Me.btnMenu46.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu46.Location = New System.Drawing.Point(432, 144)
        Me.btnMenu46.Name = "btnMenu46"
        Me.btnMenu46.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu46.TabIndex = 47
        Me.btnMenu46.Tag = "btnColorLightGray"
        Me.btnMenu46.Text = "Button282"
        Me.btnMenu46.UseVisualStyleBackColor = False
        Me.btnMenu46.Visible = False
        '
        'btnMenu43
        '
        Me.btnMenu43.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu43.BackgroundImage = CType(resources.GetObject("btnMenu43.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu43.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu43.FlatAppearance.BorderSize = 0
        Me.btnMenu43.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu43.Location = New System.Drawing.Point(360, 72)
        Me.btnMenu43.Name = "btnMenu43"
        Me.btnMenu43.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu43.TabIndex = 46
        Me.btnMenu43.Tag = "btnColorLightGray"
        Me.btnMenu43.Text = "Button282"
        Me.btnMenu43.UseVisualStyleBackColor = False
        Me.btnMenu43.Visible = False
        '
        'btnMenu44
        '
        Me.btnMenu44.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu44.BackgroundImage = CType(resources.GetObject("btnMenu44.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu44.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu44.FlatAppearance.BorderSize = 0
        Me.btnMenu44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu44.Location = New System.Drawing.Point(432, 72)
        Me.btnMenu44.Name = "btnMenu44"
        Me.btnMenu44.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu44.TabIndex = 45
        Me.btnMenu44.Tag = "btnColorLightGray"
        Me.btnMenu44.Text = "Button282"
        Me.btnMenu44.UseVisualStyleBackColor = False
        Me.btnMenu44.Visible = False
        '
        'btnMenu41
        '
        Me.btnMenu41.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu41.BackgroundImage = CType(resources.GetObject("btnMenu41.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu41.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu41.FlatAppearance.BorderSize = 0
        Me.btnMenu41.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu41.Location = New System.Drawing.Point(360, 0)
        Me.btnMenu41.Name = "btnMenu41"
        Me.btnMenu41.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu41.TabIndex = 44
        Me.btnMenu41.Tag = "btnColorLightGray"
        Me.btnMenu41.Text = "Button282"
        Me.btnMenu41.UseVisualStyleBackColor = False
        Me.btnMenu41.Visible = False
        '
        'btnMenu42
        '
        Me.btnMenu42.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu42.BackgroundImage = CType(resources.GetObject("btnMenu42.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu42.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu42.FlatAppearance.BorderSize = 0
        Me.btnMenu42.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu42.Location = New System.Drawing.Point(432, 0)
        Me.btnMenu42.Name = "btnMenu42"
        Me.btnMenu42.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu42.TabIndex = 43
        Me.btnMenu42.Tag = "btnColorLightGray"
        Me.btnMenu42.Text = "Button282"
        Me.btnMenu42.UseVisualStyleBackColor = False
        Me.btnMenu42.Visible = False
        '
        'btnMenu39
        '
        Me.btnMenu39.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu39.BackgroundImage = CType(resources.GetObject("btnMenu39.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu39.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu39.FlatAppearance.BorderSize = 0
        Me.btnMenu39.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu39.Location = New System.Drawing.Point(216, 504)
        Me.btnMenu39.Name = "btnMenu39"
        Me.btnMenu39.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu39.TabIndex = 42
        Me.btnMenu39.Tag = "btnColorLightGray"
        Me.btnMenu39.Text = "Button282"
        Me.btnMenu39.UseVisualStyleBackColor = False
        Me.btnMenu39.Visible = False
        '
        'btnMenu40
        '
        Me.btnMenu40.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu40.BackgroundImage = CType(resources.GetObject("btnMenu40.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu40.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu40.FlatAppearance.BorderSize = 0
        Me.btnMenu40.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu40.Location = New System.Drawing.Point(288, 504)
        Me.btnMenu40.Name = "btnMenu40"
        Me.btnMenu40.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu40.TabIndex = 41
        Me.btnMenu40.Tag = "btnColorLightGray"
        Me.btnMenu40.Text = "Button282"
        Me.btnMenu40.UseVisualStyleBackColor = False
        Me.btnMenu40.Visible = False
        '
        'btnMenu38
        '
        Me.btnMenu38.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu38.BackgroundImage = CType(resources.GetObject("btnMenu38.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu38.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu38.FlatAppearance.BorderSize = 0
        Me.btnMenu38.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu38.Location = New System.Drawing.Point(144, 504)
        Me.btnMenu38.Name = "btnMenu38"
        Me.btnMenu38.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu38.TabIndex = 40
        Me.btnMenu38.Tag = "btnColorLightGray"
        Me.btnMenu38.Text = "Button314"
        Me.btnMenu38.UseVisualStyleBackColor = False
        Me.btnMenu38.Visible = False
        '
        'btnMenu37
        '
        Me.btnMenu37.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu37.BackgroundImage = CType(resources.GetObject("btnMenu37.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu37.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu37.FlatAppearance.BorderSize = 0
        Me.btnMenu37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu37.Location = New System.Drawing.Point(72, 504)
        Me.btnMenu37.Name = "btnMenu37"
        Me.btnMenu37.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu37.TabIndex = 39
        Me.btnMenu37.Tag = "btnColorLightGray"
        Me.btnMenu37.Text = "Button282"
        Me.btnMenu37.UseVisualStyleBackColor = False
        Me.btnMenu37.Visible = False
        '
        'btnMenu36
        '
        Me.btnMenu36.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu36.BackgroundImage = CType(resources.GetObject("btnMenu36.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu36.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu36.FlatAppearance.BorderSize = 0
        Me.btnMenu36.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu36.Location = New System.Drawing.Point(0, 504)
        Me.btnMenu36.Name = "btnMenu36"
        Me.btnMenu36.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu36.TabIndex = 38
        Me.btnMenu36.Tag = "btnColorLightGray"
        Me.btnMenu36.Text = "Button282"
        Me.btnMenu36.UseVisualStyleBackColor = False
        Me.btnMenu36.Visible = False
        '
        'btnMenu34
        '
        Me.btnMenu34.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu34.BackgroundImage = CType(resources.GetObject("btnMenu34.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu34.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu34.FlatAppearance.BorderSize = 0
        Me.btnMenu34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu34.Location = New System.Drawing.Point(216, 432)
        Me.btnMenu34.Name = "btnMenu34"
        Me.btnMenu34.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu34.TabIndex = 36
        Me.btnMenu34.Tag = "btnColorLightGray"
        Me.btnMenu34.Text = "Button282"
        Me.btnMenu34.UseVisualStyleBackColor = False
        Me.btnMenu34.Visible = False
        '
        'btnMenu35
        '
        Me.btnMenu35.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu35.BackgroundImage = CType(resources.GetObject("btnMenu35.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu35.FlatAppearance.BorderSize = 0
        Me.btnMenu35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu35.Location = New System.Drawing.Point(288, 432)
        Me.btnMenu35.Name = "btnMenu35"
        Me.btnMenu35.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu35.TabIndex = 35
        Me.btnMenu35.Tag = "btnColorLightGray"
        Me.btnMenu35.Text = "Button282"
        Me.btnMenu35.UseVisualStyleBackColor = False
        Me.btnMenu35.Visible = False
        '
        'btnMenu33
        '
        Me.btnMenu33.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu33.BackgroundImage = CType(resources.GetObject("btnMenu33.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu33.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu33.FlatAppearance.BorderSize = 0
        Me.btnMenu33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu33.Location = New System.Drawing.Point(144, 432)
        Me.btnMenu33.Name = "btnMenu33"
        Me.btnMenu33.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu33.TabIndex = 34
        Me.btnMenu33.Tag = "btnColorLightGray"
        Me.btnMenu33.Text = "Button314"
        Me.btnMenu33.UseVisualStyleBackColor = False
        Me.btnMenu33.Visible = False
        '
        'btnMenu32
        '
        Me.btnMenu32.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu32.BackgroundImage = CType(resources.GetObject("btnMenu32.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu32.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu32.FlatAppearance.BorderSize = 0
        Me.btnMenu32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu32.Location = New System.Drawing.Point(72, 432)
        Me.btnMenu32.Name = "btnMenu32"
        Me.btnMenu32.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu32.TabIndex = 33
        Me.btnMenu32.Tag = "btnColorLightGray"
        Me.btnMenu32.Text = "Button282"
        Me.btnMenu32.UseVisualStyleBackColor = False
        Me.btnMenu32.Visible = False
        '
        'btnMenu29
        '
        Me.btnMenu29.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu29.BackgroundImage = CType(resources.GetObject("btnMenu29.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu29.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu29.FlatAppearance.BorderSize = 0
        Me.btnMenu29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu29.Location = New System.Drawing.Point(216, 360)
        Me.btnMenu29.Name = "btnMenu29"
        Me.btnMenu29.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu29.TabIndex = 32
        Me.btnMenu29.Tag = "btnColorLightGray"
        Me.btnMenu29.Text = "Button282"
        Me.btnMenu29.UseVisualStyleBackColor = False
        Me.btnMenu29.Visible = False
        '
        'btnMenu30
        '
        Me.btnMenu30.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu30.BackgroundImage = CType(resources.GetObject("btnMenu30.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu30.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu30.FlatAppearance.BorderSize = 0
        Me.btnMenu30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu30.Location = New System.Drawing.Point(288, 360)
        Me.btnMenu30.Name = "btnMenu30"
        Me.btnMenu30.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu30.TabIndex = 31
        Me.btnMenu30.Tag = "btnColorLightGray"
        Me.btnMenu30.Text = "Button282"
        Me.btnMenu30.UseVisualStyleBackColor = False
        Me.btnMenu30.Visible = False
        '
        'btnMenu28
        '
        Me.btnMenu28.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu28.BackgroundImage = CType(resources.GetObject("btnMenu28.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu28.FlatAppearance.BorderSize = 0
        Me.btnMenu28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu28.Location = New System.Drawing.Point(144, 360)
        Me.btnMenu28.Name = "btnMenu28"
        Me.btnMenu28.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu28.TabIndex = 30
        Me.btnMenu28.Tag = "btnColorLightGray"
        Me.btnMenu28.Text = "Button310"
        Me.btnMenu28.UseVisualStyleBackColor = False
        Me.btnMenu28.Visible = False
        '
        'btnMenu27
        '
        Me.btnMenu27.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu27.BackgroundImage = CType(resources.GetObject("btnMenu27.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu27.FlatAppearance.BorderSize = 0
        Me.btnMenu27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu27.Location = New System.Drawing.Point(72, 360)
        Me.btnMenu27.Name = "btnMenu27"
        Me.btnMenu27.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu27.TabIndex = 29
        Me.btnMenu27.Tag = "btnColorLightGray"
        Me.btnMenu27.Text = "Button282"
        Me.btnMenu27.UseVisualStyleBackColor = False
        Me.btnMenu27.Visible = False
        '
        'btnMenu24
        '
        Me.btnMenu24.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu24.BackgroundImage = CType(resources.GetObject("btnMenu24.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu24.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu24.FlatAppearance.BorderSize = 0
        Me.btnMenu24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu24.Location = New System.Drawing.Point(216, 288)
        Me.btnMenu24.Name = "btnMenu24"
        Me.btnMenu24.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu24.TabIndex = 28
        Me.btnMenu24.Tag = "btnColorLightGray"
        Me.btnMenu24.Text = "Button282"
        Me.btnMenu24.UseVisualStyleBackColor = False
        Me.btnMenu24.Visible = False
        '
        'btnMenu25
        '
        Me.btnMenu25.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu25.BackgroundImage = CType(resources.GetObject("btnMenu25.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu25.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu25.FlatAppearance.BorderSize = 0
        Me.btnMenu25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu25.Location = New System.Drawing.Point(288, 288)
        Me.btnMenu25.Name = "btnMenu25"
        Me.btnMenu25.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu25.TabIndex = 27
        Me.btnMenu25.Tag = "btnColorLightGray"
        Me.btnMenu25.Text = "Button282"
        Me.btnMenu25.UseVisualStyleBackColor = False
        Me.btnMenu25.Visible = False
        '
        'btnMenu23
        '
        Me.btnMenu23.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu23.BackgroundImage = CType(resources.GetObject("btnMenu23.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu23.FlatAppearance.BorderSize = 0
        Me.btnMenu23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu23.Location = New System.Drawing.Point(144, 288)
        Me.btnMenu23.Name = "btnMenu23"
        Me.btnMenu23.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu23.TabIndex = 26
        Me.btnMenu23.Tag = "btnColorLightGray"
        Me.btnMenu23.Text = "Button306"
        Me.btnMenu23.UseVisualStyleBackColor = False
        Me.btnMenu23.Visible = False
        '
        'btnMenu22
        '
        Me.btnMenu22.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu22.BackgroundImage = CType(resources.GetObject("btnMenu22.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu22.FlatAppearance.BorderSize = 0
        Me.btnMenu22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu22.Location = New System.Drawing.Point(72, 288)
        Me.btnMenu22.Name = "btnMenu22"
        Me.btnMenu22.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu22.TabIndex = 25
        Me.btnMenu22.Tag = "btnColorLightGray"
        Me.btnMenu22.Text = "Button282"
        Me.btnMenu22.UseVisualStyleBackColor = False
        Me.btnMenu22.Visible = False
        '
        'btnMenu19
        '
        Me.btnMenu19.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu19.BackgroundImage = CType(resources.GetObject("btnMenu19.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu19.FlatAppearance.BorderSize = 0
        Me.btnMenu19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu19.Location = New System.Drawing.Point(216, 216)
        Me.btnMenu19.Name = "btnMenu19"
        Me.btnMenu19.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu19.TabIndex = 24
        Me.btnMenu19.Tag = "btnColorLightGray"
        Me.btnMenu19.Text = "Button282"
        Me.btnMenu19.UseVisualStyleBackColor = False
        Me.btnMenu19.Visible = False
        '
        'btnMenu20
        '
        Me.btnMenu20.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu20.BackgroundImage = CType(resources.GetObject("btnMenu20.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu20.FlatAppearance.BorderSize = 0
        Me.btnMenu20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu20.Location = New System.Drawing.Point(288, 216)
        Me.btnMenu20.Name = "btnMenu20"
        Me.btnMenu20.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu20.TabIndex = 23
        Me.btnMenu20.Tag = "btnColorLightGray"
        Me.btnMenu20.Text = "Button282"
        Me.btnMenu20.UseVisualStyleBackColor = False
        Me.btnMenu20.Visible = False
        '
        'btnMenu18
        '
        Me.btnMenu18.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu18.BackgroundImage = CType(resources.GetObject("btnMenu18.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu18.FlatAppearance.BorderSize = 0
        Me.btnMenu18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu18.Location = New System.Drawing.Point(144, 216)
        Me.btnMenu18.Name = "btnMenu18"
        Me.btnMenu18.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu18.TabIndex = 22
        Me.btnMenu18.Tag = "btnColorLightGray"
        Me.btnMenu18.Text = "Button302"
        Me.btnMenu18.UseVisualStyleBackColor = False
        Me.btnMenu18.Visible = False
        '
        'btnMenu17
        '
        Me.btnMenu17.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu17.BackgroundImage = CType(resources.GetObject("btnMenu17.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu17.FlatAppearance.BorderSize = 0
        Me.btnMenu17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu17.Location = New System.Drawing.Point(72, 216)
        Me.btnMenu17.Name = "btnMenu17"
        Me.btnMenu17.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu17.TabIndex = 21
        Me.btnMenu17.Tag = "btnColorLightGray"
        Me.btnMenu17.Text = "Button282"
        Me.btnMenu17.UseVisualStyleBackColor = False
        Me.btnMenu17.Visible = False
        '
        'btnMenu14
        '
        Me.btnMenu14.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu14.BackgroundImage = CType(resources.GetObject("btnMenu14.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu14.FlatAppearance.BorderSize = 0
        Me.btnMenu14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu14.Location = New System.Drawing.Point(216, 144)
        Me.btnMenu14.Name = "btnMenu14"
        Me.btnMenu14.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu14.TabIndex = 20
        Me.btnMenu14.Tag = "btnColorLightGray"
        Me.btnMenu14.Text = "Button282"
        Me.btnMenu14.UseVisualStyleBackColor = False
        Me.btnMenu14.Visible = False
        '
        'btnMenu15
        '
        Me.btnMenu15.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu15.BackgroundImage = CType(resources.GetObject("btnMenu15.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu15.FlatAppearance.BorderSize = 0
        Me.btnMenu15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu15.Location = New System.Drawing.Point(288, 144)
        Me.btnMenu15.Name = "btnMenu15"
        Me.btnMenu15.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu15.TabIndex = 19
        Me.btnMenu15.Tag = "btnColorLightGray"
        Me.btnMenu15.Text = "Button282"
        Me.btnMenu15.UseVisualStyleBackColor = False
        Me.btnMenu15.Visible = False
        '
        'btnMenu13
        '
        Me.btnMenu13.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu13.BackgroundImage = CType(resources.GetObject("btnMenu13.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu13.FlatAppearance.BorderSize = 0
        Me.btnMenu13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu13.Location = New System.Drawing.Point(144, 144)
        Me.btnMenu13.Name = "btnMenu13"
        Me.btnMenu13.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu13.TabIndex = 18
        Me.btnMenu13.Tag = "btnColorLightGray"
        Me.btnMenu13.Text = "Button298"
        Me.btnMenu13.UseVisualStyleBackColor = False
        Me.btnMenu13.Visible = False
        '
        'btnMenu12
        '
        Me.btnMenu12.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu12.BackgroundImage = CType(resources.GetObject("btnMenu12.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu12.FlatAppearance.BorderSize = 0
        Me.btnMenu12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu12.Location = New System.Drawing.Point(72, 144)
        Me.btnMenu12.Name = "btnMenu12"
        Me.btnMenu12.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu12.TabIndex = 17
        Me.btnMenu12.Tag = "btnColorLightGray"
        Me.btnMenu12.Text = "Button282"
        Me.btnMenu12.UseVisualStyleBackColor = False
        Me.btnMenu12.Visible = False
        '
        'btnMenu9
        '
        Me.btnMenu9.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu9.BackgroundImage = CType(resources.GetObject("btnMenu9.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu9.FlatAppearance.BorderSize = 0
        Me.btnMenu9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu9.Location = New System.Drawing.Point(216, 72)
        Me.btnMenu9.Name = "btnMenu9"
        Me.btnMenu9.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu9.TabIndex = 16
        Me.btnMenu9.Tag = "btnColorLightGray"
        Me.btnMenu9.Text = "Button282"
        Me.btnMenu9.UseVisualStyleBackColor = False
        Me.btnMenu9.Visible = False
        '
        'btnMenu10
        '
        Me.btnMenu10.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu10.BackgroundImage = CType(resources.GetObject("btnMenu10.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu10.FlatAppearance.BorderSize = 0
        Me.btnMenu10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu10.Location = New System.Drawing.Point(288, 72)
        Me.btnMenu10.Name = "btnMenu10"
        Me.btnMenu10.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu10.TabIndex = 15
        Me.btnMenu10.Tag = "btnColorLightGray"
        Me.btnMenu10.Text = "Button282"
        Me.btnMenu10.UseVisualStyleBackColor = False
        Me.btnMenu10.Visible = False
        '
        'btnMenu8
        '
        Me.btnMenu8.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu8.BackgroundImage = CType(resources.GetObject("btnMenu8.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu8.FlatAppearance.BorderSize = 0
        Me.btnMenu8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu8.Location = New System.Drawing.Point(144, 72)
        Me.btnMenu8.Name = "btnMenu8"
        Me.btnMenu8.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu8.TabIndex = 14
        Me.btnMenu8.Tag = "btnColorLightGray"
        Me.btnMenu8.Text = "Button294"
        Me.btnMenu8.UseVisualStyleBackColor = False
        Me.btnMenu8.Visible = False
        '
        'btnMenu7
        '
        Me.btnMenu7.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu7.BackgroundImage = CType(resources.GetObject("btnMenu7.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu7.FlatAppearance.BorderSize = 0
        Me.btnMenu7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu7.Location = New System.Drawing.Point(72, 72)
        Me.btnMenu7.Name = "btnMenu7"
        Me.btnMenu7.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu7.TabIndex = 13
        Me.btnMenu7.Tag = "btnColorLightGray"
        Me.btnMenu7.Text = "Button282"
        Me.btnMenu7.UseVisualStyleBackColor = False
        Me.btnMenu7.Visible = False
        '
        'btnMenu31
        '
        Me.btnMenu31.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu31.BackgroundImage = CType(resources.GetObject("btnMenu31.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu31.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu31.FlatAppearance.BorderSize = 0
        Me.btnMenu31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu31.Location = New System.Drawing.Point(0, 432)
        Me.btnMenu31.Name = "btnMenu31"
        Me.btnMenu31.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu31.TabIndex = 12
        Me.btnMenu31.Tag = "btnColorLightGray"
        Me.btnMenu31.Text = "Button282"
        Me.btnMenu31.UseVisualStyleBackColor = False
        Me.btnMenu31.Visible = False
        '
        'btnMenu26
        '
        Me.btnMenu26.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu26.BackgroundImage = CType(resources.GetObject("btnMenu26.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu26.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu26.FlatAppearance.BorderSize = 0
        Me.btnMenu26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu26.Location = New System.Drawing.Point(0, 360)
        Me.btnMenu26.Name = "btnMenu26"
        Me.btnMenu26.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu26.TabIndex = 11
        Me.btnMenu26.Tag = "btnColorLightGray"
        Me.btnMenu26.Text = "Button282"
        Me.btnMenu26.UseVisualStyleBackColor = False
        Me.btnMenu26.Visible = False
        '
        'btnMenu21
        '
        Me.btnMenu21.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu21.BackgroundImage = CType(resources.GetObject("btnMenu21.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu21.FlatAppearance.BorderSize = 0
        Me.btnMenu21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu21.Location = New System.Drawing.Point(0, 288)
        Me.btnMenu21.Name = "btnMenu21"
        Me.btnMenu21.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu21.TabIndex = 10
        Me.btnMenu21.Tag = "btnColorLightGray"
        Me.btnMenu21.Text = "Button282"
        Me.btnMenu21.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnMenu21.UseVisualStyleBackColor = False
        Me.btnMenu21.Visible = False
        '
        'btnMenu16
        '
        Me.btnMenu16.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu16.BackgroundImage = CType(resources.GetObject("btnMenu16.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu16.FlatAppearance.BorderSize = 0
        Me.btnMenu16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu16.Location = New System.Drawing.Point(0, 216)
        Me.btnMenu16.Name = "btnMenu16"
        Me.btnMenu16.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu16.TabIndex = 9
        Me.btnMenu16.Tag = "btnColorLightGray"
        Me.btnMenu16.Text = "Button282"
        Me.btnMenu16.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnMenu16.UseVisualStyleBackColor = False
        Me.btnMenu16.Visible = False
        '
        'btnMenu11
        '
        Me.btnMenu11.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu11.BackgroundImage = CType(resources.GetObject("btnMenu11.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu11.FlatAppearance.BorderSize = 0
        Me.btnMenu11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu11.Location = New System.Drawing.Point(0, 144)
        Me.btnMenu11.Name = "btnMenu11"
        Me.btnMenu11.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu11.TabIndex = 8
        Me.btnMenu11.Tag = "btnColorLightGray"
        Me.btnMenu11.Text = "Button282"
        Me.btnMenu11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnMenu11.UseVisualStyleBackColor = False
        Me.btnMenu11.Visible = False
        '
        'btnMenu6
        '
        Me.btnMenu6.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu6.BackgroundImage = CType(resources.GetObject("btnMenu6.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu6.FlatAppearance.BorderSize = 0
        Me.btnMenu6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu6.Location = New System.Drawing.Point(0, 72)
        Me.btnMenu6.Name = "btnMenu6"
        Me.btnMenu6.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu6.TabIndex = 7
        Me.btnMenu6.Tag = "btnColorLightGray"
        Me.btnMenu6.Text = "Button282"
        Me.btnMenu6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMenu6.UseVisualStyleBackColor = False
        Me.btnMenu6.Visible = False
        '
        'btnMenu4
        '
        Me.btnMenu4.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu4.BackgroundImage = CType(resources.GetObject("btnMenu4.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu4.FlatAppearance.BorderSize = 0
        Me.btnMenu4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu4.Location = New System.Drawing.Point(216, 0)
        Me.btnMenu4.Name = "btnMenu4"
        Me.btnMenu4.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu4.TabIndex = 6
        Me.btnMenu4.Tag = "btnColorLightGray"
        Me.btnMenu4.Text = "Button282"
        Me.btnMenu4.UseVisualStyleBackColor = False
        Me.btnMenu4.Visible = False
        '
        'btnMenu5
        '
        Me.btnMenu5.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu5.BackgroundImage = CType(resources.GetObject("btnMenu5.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu5.FlatAppearance.BorderSize = 0
        Me.btnMenu5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu5.Location = New System.Drawing.Point(288, 0)
        Me.btnMenu5.Name = "btnMenu5"
        Me.btnMenu5.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu5.TabIndex = 5
        Me.btnMenu5.Tag = "btnColorLightGray"
        Me.btnMenu5.Text = "Button282"
        Me.btnMenu5.UseVisualStyleBackColor = False
        Me.btnMenu5.Visible = False
        '
        'btnMenu3
        '
        Me.btnMenu3.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu3.BackgroundImage = CType(resources.GetObject("btnMenu3.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu3.FlatAppearance.BorderSize = 0
        Me.btnMenu3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu3.Location = New System.Drawing.Point(144, 0)
        Me.btnMenu3.Name = "btnMenu3"
        Me.btnMenu3.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu3.TabIndex = 4
        Me.btnMenu3.Tag = "btnColorLightGray"
        Me.btnMenu3.Text = "Button282"
        Me.btnMenu3.UseVisualStyleBackColor = False
        Me.btnMenu3.Visible = False
        '
        'btnMenu1
        '
        Me.btnMenu1.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu1.BackgroundImage = CType(resources.GetObject("btnMenu1.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu1.FlatAppearance.BorderSize = 0
        Me.btnMenu1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu1.Location = New System.Drawing.Point(0, 0)
        Me.btnMenu1.Name = "btnMenu1"
        Me.btnMenu1.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu1.TabIndex = 2
        Me.btnMenu1.Tag = "btnColorLightGray"
        Me.btnMenu1.Text = "Button282"
        Me.btnMenu1.UseVisualStyleBackColor = False
        Me.btnMenu1.Visible = False
        '
        'btnMenu2
        '
        Me.btnMenu2.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu2.BackgroundImage = CType(resources.GetObject("btnMenu2.BackgroundImage"), System.Drawing.Image)
        Me.btnMenu2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenu2.FlatAppearance.BorderSize = 0
        Me.btnMenu2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu2.Location = New System.Drawing.Point(72, 0)
        Me.btnMenu2.Name = "btnMenu2"
        Me.btnMenu2.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu2.TabIndex = 3
        Me.btnMenu2.Tag = "btnColorLightGray"
        Me.btnMenu2.Text = "Button282"
        Me.btnMenu2.UseVisualStyleBackColor = False
        Me.btnMenu2.Visible = False
        '
        'btnMenuCategories
        '
        Me.btnMenuCategories.BackColor = System.Drawing.Color.Transparent
        Me.btnMenuCategories.BackgroundImage = CType(resources.GetObject("btnMenuCategories.BackgroundImage"), System.Drawing.Image)
        Me.btnMenuCategories.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMenuCategories.FlatAppearance.BorderSize = 0
        Me.btnMenuCategories.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenuCategories.Location = New System.Drawing.Point(0, 625)
        Me.btnMenuCategories.Name = "btnMenuCategories"
        Me.btnMenuCategories.Size = New System.Drawing.Size(89, 44)
        Me.btnMenuCategories.TabIndex = 41
        Me.btnMenuCategories.UseVisualStyleBackColor = False
        '
        'btnOption
        '
        Me.btnOption.BackColor = System.Drawing.Color.Transparent
        Me.btnOption.BackgroundImage = CType(resources.GetObject("btnOption.BackgroundImage"), System.Drawing.Image)
        Me.btnOption.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOption.FlatAppearance.BorderSize = 0
        Me.btnOption.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOption.Location = New System.Drawing.Point(472, 672)
        Me.btnOption.Name = "btnOption"
        Me.btnOption.Size = New System.Drawing.Size(115, 90)
        Me.btnOption.TabIndex = 39
        Me.btnOption.Tag = "btnColorOrange"
        Me.btnOption.Text = "Create Standalone Option"
        Me.btnOption.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.BackgroundImage = CType(resources.GetObject("Button6.BackgroundImage"), System.Drawing.Image)
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(354, 672)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(115, 90)
        Me.Button6.TabIndex = 38
        Me.Button6.Tag = "btnColorOrange"
        Me.Button6.Text = "Alphabetize"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'btnMoveItem
        '
        Me.btnMoveItem.BackColor = System.Drawing.Color.Transparent
        Me.btnMoveItem.BackgroundImage = CType(resources.GetObject("btnMoveItem.BackgroundImage"), System.Drawing.Image)
        Me.btnMoveItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMoveItem.FlatAppearance.BorderSize = 0
        Me.btnMoveItem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveItem.Location = New System.Drawing.Point(0, 672)
        Me.btnMoveItem.Name = "btnMoveItem"
        Me.btnMoveItem.Size = New System.Drawing.Size(115, 90)
        Me.btnMoveItem.TabIndex = 37
        Me.btnMoveItem.Tag = "btnColorOrange"
        Me.btnMoveItem.Text = "Move Item"
        Me.btnMoveItem.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = My.Resources.Resources.menu_green
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(903, 672)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(115, 90)
        Me.Button5.TabIndex = 36
        Me.Button5.Tag = "btnColorGreen"
        Me.Button5.Text = "Done"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(182, 39)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(143, 33)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Category"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1018, 75)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Menu Items"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrResize
        '
        Me.tmrResize.Interval = 300
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Button11)
        Me.Panel2.Controls.Add(Me.Button15)
        Me.Panel2.Controls.Add(Me.Button14)
        Me.Panel2.Controls.Add(Me.Button16)
        Me.Panel2.Controls.Add(Me.Button17)
        Me.Panel2.Controls.Add(Me.Button19)
        Me.Panel2.Location = New System.Drawing.Point(235, 204)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(239, 354)
        Me.Panel2.TabIndex = 50
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(239, 75)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Basic Menu Management"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Button18)
        Me.Panel3.Controls.Add(Me.Button22)
        Me.Panel3.Controls.Add(Me.Button20)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Location = New System.Drawing.Point(564, 204)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(239, 354)
        Me.Panel3.TabIndex = 51
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(239, 75)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Advanced Menu Management"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmMenu
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.pnlMenu)
        Me.Controls.Add(Me.pnlCat)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Menu Editor"
        Me.pnlCat.ResumeLayout(False)
        Me.pnlCat3.ResumeLayout(False)
        Me.pnlCat2.ResumeLayout(False)
        Me.pnlCat1.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMenu.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlCatItem.ResumeLayout(False)
        Me.pnlItems.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
