Imports System.Resources

Imports Microsoft.VisualBasic.Compatibility
Imports MySql.Data.MySqlClient
Imports System.IO.Ports
Imports AxCASSCALELib
Imports GalleTia
Imports AxBatchNetLib
Imports AxEvveTiaLib
Imports AxGiftCardLib


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart11()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.btnMenu6.Location = New System.Drawing.Point(0, 72)
        Me.btnMenu6.Name = "btnMenu6"
        Me.btnMenu6.Size = New System.Drawing.Size(71, 71)
        Me.btnMenu6.TabIndex = 7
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
        Me.btnMenu2.Text = "Button282"
        Me.btnMenu2.UseVisualStyleBackColor = False
        Me.btnMenu2.Visible = False
        '
        'btnGratAll
        '
        Me.btnGratAll.BackgroundImage = CType(resources.GetObject("btnGratAll.BackgroundImage"), System.Drawing.Image)
        Me.btnGratAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGratAll.FlatAppearance.BorderSize = 0
        Me.btnGratAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGratAll.Location = New System.Drawing.Point(83, 576)
        Me.btnGratAll.Name = "btnGratAll"
        Me.btnGratAll.Size = New System.Drawing.Size(80, 90)
        Me.btnGratAll.TabIndex = 34
        Me.btnGratAll.Tag = "btnColorOrange"
        Me.btnGratAll.UseVisualStyleBackColor = True
        '
        'btnNoTaxAll
        '
        Me.btnNoTaxAll.BackgroundImage = CType(resources.GetObject("btnNoTaxAll.BackgroundImage"), System.Drawing.Image)
        Me.btnNoTaxAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNoTaxAll.FlatAppearance.BorderSize = 0
        Me.btnNoTaxAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNoTaxAll.Location = New System.Drawing.Point(166, 576)
        Me.btnNoTaxAll.Name = "btnNoTaxAll"
        Me.btnNoTaxAll.Size = New System.Drawing.Size(80, 90)
        Me.btnNoTaxAll.TabIndex = 33
        Me.btnNoTaxAll.Tag = "btnColorOrange"
        Me.btnNoTaxAll.UseVisualStyleBackColor = True
        '
        'btnMethodSel3
        '
        Me.btnMethodSel3.BackgroundImage = My.Resources.Resources.method3
        Me.btnMethodSel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMethodSel3.FlatAppearance.BorderSize = 0
        Me.btnMethodSel3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMethodSel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMethodSel3.ForeColor = System.Drawing.Color.Black
        Me.btnMethodSel3.Location = New System.Drawing.Point(611, 598)
        Me.btnMethodSel3.Name = "btnMethodSel3"
        Me.btnMethodSel3.Size = New System.Drawing.Size(80, 68)
        Me.btnMethodSel3.TabIndex = 31
        Me.btnMethodSel3.Tag = "btnColorBlue"
        Me.btnMethodSel3.UseVisualStyleBackColor = True
        '
        'btnMethodSel2
        '
        Me.btnMethodSel2.BackgroundImage = My.Resources.Resources.method2
        Me.btnMethodSel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMethodSel2.FlatAppearance.BorderSize = 0
        Me.btnMethodSel2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMethodSel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMethodSel2.ForeColor = System.Drawing.Color.Black
        Me.btnMethodSel2.Location = New System.Drawing.Point(528, 598)
        Me.btnMethodSel2.Name = "btnMethodSel2"
        Me.btnMethodSel2.Size = New System.Drawing.Size(80, 68)
        Me.btnMethodSel2.TabIndex = 30
        Me.btnMethodSel2.Tag = "btnColorBlue"
        Me.btnMethodSel2.UseVisualStyleBackColor = True
        '
        'btnTicketsPrev
        '
        Me.btnTicketsPrev.BackgroundImage = My.Resources.Resources.prev_tickets
        Me.btnTicketsPrev.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTicketsPrev.FlatAppearance.BorderSize = 0
        Me.btnTicketsPrev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTicketsPrev.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicketsPrev.ForeColor = System.Drawing.Color.White
        Me.btnTicketsPrev.Location = New System.Drawing.Point(855, 576)
        Me.btnTicketsPrev.Name = "btnTicketsPrev"
        Me.btnTicketsPrev.Size = New System.Drawing.Size(80, 90)
        Me.btnTicketsPrev.TabIndex = 28
        Me.btnTicketsPrev.Tag = "btnColorBlue"
        Me.btnTicketsPrev.UseVisualStyleBackColor = True
        '
        'btnMethodSel1
        '
        Me.btnMethodSel1.BackgroundImage = My.Resources.Resources.method1
        Me.btnMethodSel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMethodSel1.FlatAppearance.BorderSize = 0
        Me.btnMethodSel1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMethodSel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMethodSel1.ForeColor = System.Drawing.Color.Black
        Me.btnMethodSel1.Location = New System.Drawing.Point(445, 598)
        Me.btnMethodSel1.Name = "btnMethodSel1"
        Me.btnMethodSel1.Size = New System.Drawing.Size(80, 68)
        Me.btnMethodSel1.TabIndex = 29
        Me.btnMethodSel1.Tag = "btnColorBlue"
        Me.btnMethodSel1.UseVisualStyleBackColor = True
        '
        'btnTicketsNext
        '
        Me.btnTicketsNext.BackgroundImage = My.Resources.Resources.next_tickets
        Me.btnTicketsNext.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTicketsNext.FlatAppearance.BorderSize = 0
        Me.btnTicketsNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTicketsNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicketsNext.ForeColor = System.Drawing.Color.White
        Me.btnTicketsNext.Location = New System.Drawing.Point(938, 576)
        Me.btnTicketsNext.Name = "btnTicketsNext"
        Me.btnTicketsNext.Size = New System.Drawing.Size(80, 90)
        Me.btnTicketsNext.TabIndex = 27
        Me.btnTicketsNext.Tag = "btnColorBlue"
        Me.btnTicketsNext.UseVisualStyleBackColor = True
        '
        'btnTicket4
        '
        Me.btnTicket4.BackgroundImage = CType(resources.GetObject("btnTicket4.BackgroundImage"), System.Drawing.Image)
        Me.btnTicket4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTicket4.FlatAppearance.BorderSize = 0
        Me.btnTicket4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTicket4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicket4.ForeColor = System.Drawing.Color.White
        Me.btnTicket4.Location = New System.Drawing.Point(0, 0)
        Me.btnTicket4.Name = "btnTicket4"
        Me.btnTicket4.Size = New System.Drawing.Size(250, 40)
        Me.btnTicket4.TabIndex = 30
        Me.btnTicket4.Tag = "btnTicketTop"
        Me.btnTicket4.UseVisualStyleBackColor = True
        '
        'Button85
        '
        Me.Button85.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button85.BackgroundImage = CType(resources.GetObject("Button85.BackgroundImage"), System.Drawing.Image)
        Me.Button85.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button85.FlatAppearance.BorderSize = 0
        Me.Button85.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button85.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button85.ForeColor = System.Drawing.Color.White
        Me.Button85.Location = New System.Drawing.Point(105, 0)
        Me.Button85.Name = "Button85"
        Me.Button85.Size = New System.Drawing.Size(41, 41)
        Me.Button85.TabIndex = 21
        Me.Button85.Tag = "btnMoveTicket"
        Me.Button85.UseVisualStyleBackColor = False
        '
        'btnBottom4
        '
        Me.btnBottom4.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnBottom4.BackgroundImage = My.Resources.Resources.top_arrow
        Me.btnBottom4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBottom4.FlatAppearance.BorderSize = 0
        Me.btnBottom4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBottom4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBottom4.ForeColor = System.Drawing.Color.White
        Me.btnBottom4.Location = New System.Drawing.Point(0, 0)
        Me.btnBottom4.Name = "btnBottom4"
        Me.btnBottom4.Size = New System.Drawing.Size(41, 41)
        Me.btnBottom4.TabIndex = 19
        Me.btnBottom4.Tag = "btnTop"
        Me.btnBottom4.UseVisualStyleBackColor = False
        '
        'btnDown4
        '
        Me.btnDown4.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnDown4.BackgroundImage = My.Resources.Resources.up_arrow1
        Me.btnDown4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDown4.FlatAppearance.BorderSize = 0
        Me.btnDown4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDown4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDown4.ForeColor = System.Drawing.Color.White
        Me.btnDown4.Location = New System.Drawing.Point(42, 0)
        Me.btnDown4.Name = "btnDown4"
        Me.btnDown4.Size = New System.Drawing.Size(41, 41)
        Me.btnDown4.TabIndex = 20
        Me.btnDown4.Tag = "btnUp"
        Me.btnDown4.UseVisualStyleBackColor = False
        '
        'btnUp4
        '
        Me.btnUp4.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnUp4.BackgroundImage = CType(resources.GetObject("btnUp4.BackgroundImage"), System.Drawing.Image)
        Me.btnUp4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUp4.FlatAppearance.BorderSize = 0
        Me.btnUp4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUp4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUp4.ForeColor = System.Drawing.Color.White
        Me.btnUp4.Location = New System.Drawing.Point(168, 0)
        Me.btnUp4.Name = "btnUp4"
        Me.btnUp4.Size = New System.Drawing.Size(41, 41)
        Me.btnUp4.TabIndex = 17
        Me.btnUp4.Tag = "btnDown"
        Me.btnUp4.UseVisualStyleBackColor = False
        '
        'btnTop4
        '
        Me.btnTop4.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnTop4.BackgroundImage = CType(resources.GetObject("btnTop4.BackgroundImage"), System.Drawing.Image)
        Me.btnTop4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTop4.FlatAppearance.BorderSize = 0
        Me.btnTop4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTop4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTop4.ForeColor = System.Drawing.Color.White
        Me.btnTop4.Location = New System.Drawing.Point(210, 0)
        Me.btnTop4.Name = "btnTop4"
        Me.btnTop4.Size = New System.Drawing.Size(41, 41)
        Me.btnTop4.TabIndex = 18
        Me.btnTop4.Tag = "btnBottom"
        Me.btnTop4.UseVisualStyleBackColor = False
        '
        'btnPicked4
        '
        Me.btnPicked4.BackgroundImage = My.Resources.Resources.pickedup_stamp
        Me.btnPicked4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPicked4.FlatAppearance.BorderSize = 0
        Me.btnPicked4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPicked4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPicked4.ForeColor = System.Drawing.Color.White
        Me.btnPicked4.Location = New System.Drawing.Point(0, 0)
        Me.btnPicked4.Name = "btnPicked4"
        Me.btnPicked4.Size = New System.Drawing.Size(100, 40)
        Me.btnPicked4.TabIndex = 31
        Me.btnPicked4.Tag = "btnColorOrange"
        Me.btnPicked4.UseVisualStyleBackColor = True
        '
        'Button110
        '
        Me.Button110.BackgroundImage = My.Resources.Resources.mod_orange
        Me.Button110.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button110.FlatAppearance.BorderSize = 0
        Me.Button110.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button110.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button110.ForeColor = System.Drawing.Color.White
        Me.Button110.Location = New System.Drawing.Point(0, 0)
        Me.Button110.Name = "Button110"
        Me.Button110.Size = New System.Drawing.Size(100, 40)
        Me.Button110.TabIndex = 30
        Me.Button110.Text = "Mark As Complete"
        Me.Button110.UseVisualStyleBackColor = True
        '
        'Button101
        '
        Me.Button101.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button101.BackgroundImage = My.Resources.Resources.paid_stamp
        Me.Button101.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button101.FlatAppearance.BorderSize = 0
        Me.Button101.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button101.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button101.ForeColor = System.Drawing.Color.White
        Me.Button101.Location = New System.Drawing.Point(0, 0)
        Me.Button101.Name = "Button101"
        Me.Button101.Size = New System.Drawing.Size(60, 40)
        Me.Button101.TabIndex = 18
        Me.Button101.UseVisualStyleBackColor = False
        '
        'btnTicket3
        '
        Me.btnTicket3.BackgroundImage = CType(resources.GetObject("btnTicket3.BackgroundImage"), System.Drawing.Image)
        Me.btnTicket3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTicket3.FlatAppearance.BorderSize = 0
        Me.btnTicket3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTicket3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicket3.ForeColor = System.Drawing.Color.White
        Me.btnTicket3.Location = New System.Drawing.Point(0, 0)
        Me.btnTicket3.Name = "btnTicket3"
        Me.btnTicket3.Size = New System.Drawing.Size(250, 40)
        Me.btnTicket3.TabIndex = 30
        Me.btnTicket3.Tag = "btnTicketTop"
        Me.btnTicket3.UseVisualStyleBackColor = True
        '
        'Button82
        '
        Me.Button82.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button82.BackgroundImage = CType(resources.GetObject("Button82.BackgroundImage"), System.Drawing.Image)
        Me.Button82.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button82.FlatAppearance.BorderSize = 0
        Me.Button82.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button82.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button82.ForeColor = System.Drawing.Color.White
        Me.Button82.Location = New System.Drawing.Point(105, 0)
        Me.Button82.Name = "Button82"
        Me.Button82.Size = New System.Drawing.Size(41, 41)
        Me.Button82.TabIndex = 21
        Me.Button82.Tag = "btnMoveTicket"
        Me.Button82.UseVisualStyleBackColor = False
        '
        'btnBottom3
        '
        Me.btnBottom3.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnBottom3.BackgroundImage = My.Resources.Resources.top_arrow
        Me.btnBottom3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBottom3.FlatAppearance.BorderSize = 0
        Me.btnBottom3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBottom3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBottom3.ForeColor = System.Drawing.Color.White
        Me.btnBottom3.Location = New System.Drawing.Point(0, 0)
        Me.btnBottom3.Name = "btnBottom3"
        Me.btnBottom3.Size = New System.Drawing.Size(41, 41)
        Me.btnBottom3.TabIndex = 19
        Me.btnBottom3.Tag = "btnTop"
        Me.btnBottom3.UseVisualStyleBackColor = False
        '
        'btnDown3
        '
        Me.btnDown3.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnDown3.BackgroundImage = My.Resources.Resources.up_arrow1
        Me.btnDown3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDown3.FlatAppearance.BorderSize = 0
        Me.btnDown3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDown3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDown3.ForeColor = System.Drawing.Color.White
        Me.btnDown3.Location = New System.Drawing.Point(42, 0)
        Me.btnDown3.Name = "btnDown3"
        Me.btnDown3.Size = New System.Drawing.Size(41, 41)
        Me.btnDown3.TabIndex = 20
        Me.btnDown3.Tag = "btnUp"
        Me.btnDown3.UseVisualStyleBackColor = False
        '
        'btnUp3
        '
        Me.btnUp3.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnUp3.BackgroundImage = CType(resources.GetObject("btnUp3.BackgroundImage"), System.Drawing.Image)
        Me.btnUp3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUp3.FlatAppearance.BorderSize = 0
        Me.btnUp3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUp3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUp3.ForeColor = System.Drawing.Color.White
        Me.btnUp3.Location = New System.Drawing.Point(168, 0)
        Me.btnUp3.Name = "btnUp3"
        Me.btnUp3.Size = New System.Drawing.Size(41, 41)
        Me.btnUp3.TabIndex = 17
        Me.btnUp3.Tag = "btnDown"
        Me.btnUp3.UseVisualStyleBackColor = False
        '
        'btnTop3
        '
        Me.btnTop3.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnTop3.BackgroundImage = CType(resources.GetObject("btnTop3.BackgroundImage"), System.Drawing.Image)
        Me.btnTop3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTop3.FlatAppearance.BorderSize = 0
        Me.btnTop3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTop3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTop3.ForeColor = System.Drawing.Color.White
        Me.btnTop3.Location = New System.Drawing.Point(210, 0)
        Me.btnTop3.Name = "btnTop3"
        Me.btnTop3.Size = New System.Drawing.Size(41, 41)
        Me.btnTop3.TabIndex = 18
        Me.btnTop3.Tag = "btnBottom"
        Me.btnTop3.UseVisualStyleBackColor = False
        '
        'btnPicked3
        '
        Me.btnPicked3.BackgroundImage = My.Resources.Resources.pickedup_stamp
        Me.btnPicked3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPicked3.FlatAppearance.BorderSize = 0
        Me.btnPicked3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPicked3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPicked3.ForeColor = System.Drawing.Color.White
        Me.btnPicked3.Location = New System.Drawing.Point(0, 0)
        Me.btnPicked3.Name = "btnPicked3"
        Me.btnPicked3.Size = New System.Drawing.Size(100, 40)
        Me.btnPicked3.TabIndex = 31
        Me.btnPicked3.UseVisualStyleBackColor = True
        '
        'Button108
        '
        Me.Button108.BackgroundImage = My.Resources.Resources.mod_orange
        Me.Button108.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button108.FlatAppearance.BorderSize = 0
        Me.Button108.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button108.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button108.ForeColor = System.Drawing.Color.White
        Me.Button108.Location = New System.Drawing.Point(0, 0)
        Me.Button108.Name = "Button108"
        Me.Button108.Size = New System.Drawing.Size(100, 40)
        Me.Button108.TabIndex = 30
        Me.Button108.Tag = "btnColorOrange"
        Me.Button108.Text = "Mark As Complete"
        Me.Button108.UseVisualStyleBackColor = True
        '
        'Button88
        '
        Me.Button88.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button88.BackgroundImage = My.Resources.Resources.paid_stamp
        Me.Button88.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button88.FlatAppearance.BorderSize = 0
        Me.Button88.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button88.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button88.ForeColor = System.Drawing.Color.White
        Me.Button88.Location = New System.Drawing.Point(0, 0)
        Me.Button88.Name = "Button88"
        Me.Button88.Size = New System.Drawing.Size(60, 40)
        Me.Button88.TabIndex = 18
        Me.Button88.UseVisualStyleBackColor = False
        '
        'btnTicket2
        '
        Me.btnTicket2.BackgroundImage = CType(resources.GetObject("btnTicket2.BackgroundImage"), System.Drawing.Image)
        Me.btnTicket2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTicket2.FlatAppearance.BorderSize = 0
        Me.btnTicket2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTicket2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicket2.ForeColor = System.Drawing.Color.White
        Me.btnTicket2.Location = New System.Drawing.Point(0, 0)
        Me.btnTicket2.Name = "btnTicket2"
        Me.btnTicket2.Size = New System.Drawing.Size(250, 40)
        Me.btnTicket2.TabIndex = 30
        Me.btnTicket2.Tag = "btnTicketTop"
        Me.btnTicket2.UseVisualStyleBackColor = True
        '
        'Button76
        '
        Me.Button76.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button76.BackgroundImage = CType(resources.GetObject("Button76.BackgroundImage"), System.Drawing.Image)
        Me.Button76.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button76.FlatAppearance.BorderSize = 0
        Me.Button76.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button76.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button76.ForeColor = System.Drawing.Color.White
        Me.Button76.Location = New System.Drawing.Point(105, 0)
        Me.Button76.Name = "Button76"
        Me.Button76.Size = New System.Drawing.Size(41, 41)
        Me.Button76.TabIndex = 21
        Me.Button76.Tag = "btnMoveTicket"
        Me.Button76.UseVisualStyleBackColor = False
        '
        'btnBottom2
        '
        Me.btnBottom2.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnBottom2.BackgroundImage = My.Resources.Resources.top_arrow
        Me.btnBottom2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBottom2.FlatAppearance.BorderSize = 0
        Me.btnBottom2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBottom2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBottom2.ForeColor = System.Drawing.Color.White
        Me.btnBottom2.Location = New System.Drawing.Point(0, 0)
        Me.btnBottom2.Name = "btnBottom2"
        Me.btnBottom2.Size = New System.Drawing.Size(41, 41)
        Me.btnBottom2.TabIndex = 19
        Me.btnBottom2.Tag = "btnTop"
        Me.btnBottom2.UseVisualStyleBackColor = False
        '
        'btnDown2
        '
        Me.btnDown2.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnDown2.BackgroundImage = My.Resources.Resources.up_arrow1
        Me.btnDown2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDown2.FlatAppearance.BorderSize = 0
        Me.btnDown2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDown2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDown2.ForeColor = System.Drawing.Color.White
        Me.btnDown2.Location = New System.Drawing.Point(42, 0)
        Me.btnDown2.Name = "btnDown2"
        Me.btnDown2.Size = New System.Drawing.Size(41, 41)
        Me.btnDown2.TabIndex = 20
        Me.btnDown2.Tag = "btnUp"
        Me.btnDown2.UseVisualStyleBackColor = False
        '
        'btnUp2
        '
        Me.btnUp2.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnUp2.BackgroundImage = My.Resources.Resources.down_arrow1
        Me.btnUp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUp2.FlatAppearance.BorderSize = 0
        Me.btnUp2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUp2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUp2.ForeColor = System.Drawing.Color.White
        Me.btnUp2.Location = New System.Drawing.Point(168, 0)
        Me.btnUp2.Name = "btnUp2"
        Me.btnUp2.Size = New System.Drawing.Size(41, 41)
        Me.btnUp2.TabIndex = 17
        Me.btnUp2.Tag = "btnDown"
        Me.btnUp2.UseVisualStyleBackColor = False
        '
        'btnTop2
        '
        Me.btnTop2.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnTop2.BackgroundImage = CType(resources.GetObject("btnTop2.BackgroundImage"), System.Drawing.Image)
        Me.btnTop2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTop2.FlatAppearance.BorderSize = 0
        Me.btnTop2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTop2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTop2.ForeColor = System.Drawing.Color.White
        Me.btnTop2.Location = New System.Drawing.Point(210, 0)
        Me.btnTop2.Name = "btnTop2"
        Me.btnTop2.Size = New System.Drawing.Size(41, 41)
        Me.btnTop2.TabIndex = 18
        Me.btnTop2.Tag = "btnBottom"
        Me.btnTop2.UseVisualStyleBackColor = False
        '
        'btnPicked2
        '
        Me.btnPicked2.BackgroundImage = My.Resources.Resources.pickedup_stamp
        Me.btnPicked2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPicked2.FlatAppearance.BorderSize = 0
        Me.btnPicked2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPicked2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPicked2.ForeColor = System.Drawing.Color.White
        Me.btnPicked2.Location = New System.Drawing.Point(0, 0)
        Me.btnPicked2.Name = "btnPicked2"
        Me.btnPicked2.Size = New System.Drawing.Size(100, 40)
        Me.btnPicked2.TabIndex = 31
        Me.btnPicked2.UseVisualStyleBackColor = True
        '
        'Button106
        '
        Me.Button106.BackgroundImage = My.Resources.Resources.mod_orange
        Me.Button106.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button106.FlatAppearance.BorderSize = 0
        Me.Button106.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button106.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button106.ForeColor = System.Drawing.Color.White
        Me.Button106.Location = New System.Drawing.Point(0, 0)
        Me.Button106.Name = "Button106"
        Me.Button106.Size = New System.Drawing.Size(100, 40)
        Me.Button106.TabIndex = 30
        Me.Button106.Tag = "btnColorOrange"
        Me.Button106.Text = "Mark As Complete"
        Me.Button106.UseVisualStyleBackColor = True
        '
        'Button87
        '
        Me.Button87.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button87.BackgroundImage = My.Resources.Resources.paid_stamp
        Me.Button87.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button87.FlatAppearance.BorderSize = 0
        Me.Button87.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button87.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button87.ForeColor = System.Drawing.Color.White
        Me.Button87.Location = New System.Drawing.Point(0, 0)
        Me.Button87.Name = "Button87"
        Me.Button87.Size = New System.Drawing.Size(60, 40)
        Me.Button87.TabIndex = 18
        Me.Button87.UseVisualStyleBackColor = False
        '
        'btnUnsplit
        '
        Me.btnUnsplit.BackgroundImage = My.Resources.Resources.unsplit
        Me.btnUnsplit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUnsplit.FlatAppearance.BorderSize = 0
        Me.btnUnsplit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUnsplit.Location = New System.Drawing.Point(347, 576)
        Me.btnUnsplit.Name = "btnUnsplit"
        Me.btnUnsplit.Size = New System.Drawing.Size(80, 90)
        Me.btnUnsplit.TabIndex = 21
        Me.btnUnsplit.Tag = "btnColorRed"
        Me.btnUnsplit.UseVisualStyleBackColor = True
        '
        'btnSplit
        '
        Me.btnSplit.BackgroundImage = My.Resources.Resources.split
        Me.btnSplit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSplit.FlatAppearance.BorderSize = 0
        Me.btnSplit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSplit.Location = New System.Drawing.Point(264, 576)
        Me.btnSplit.Name = "btnSplit"
        Me.btnSplit.Size = New System.Drawing.Size(80, 90)
        Me.btnSplit.TabIndex = 19
        Me.btnSplit.Tag = "btnColorBlue"
        Me.btnSplit.UseVisualStyleBackColor = True
        '
        'btnPrintAllTickets
        '
        Me.btnPrintAllTickets.BackgroundImage = CType(resources.GetObject("btnPrintAllTickets.BackgroundImage"), System.Drawing.Image)
        Me.btnPrintAllTickets.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrintAllTickets.FlatAppearance.BorderSize = 0
        Me.btnPrintAllTickets.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrintAllTickets.Location = New System.Drawing.Point(0, 576)
        Me.btnPrintAllTickets.Name = "btnPrintAllTickets"
        Me.btnPrintAllTickets.Size = New System.Drawing.Size(80, 90)
        Me.btnPrintAllTickets.TabIndex = 18
        Me.btnPrintAllTickets.Tag = "btnColorOrange"
        Me.btnPrintAllTickets.UseVisualStyleBackColor = True
        '
        'btnTicket1
        '
        Me.btnTicket1.BackColor = System.Drawing.Color.Transparent
        Me.btnTicket1.BackgroundImage = My.Resources.Resources.ticket_top
        Me.btnTicket1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTicket1.FlatAppearance.BorderSize = 0
        Me.btnTicket1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTicket1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicket1.ForeColor = System.Drawing.Color.White
        Me.btnTicket1.Location = New System.Drawing.Point(0, 0)
        Me.btnTicket1.Name = "btnTicket1"
        Me.btnTicket1.Size = New System.Drawing.Size(250, 40)
        Me.btnTicket1.TabIndex = 29
        Me.btnTicket1.Tag = "btnTicketTop"
        Me.btnTicket1.UseVisualStyleBackColor = False
        '
        'btnBottom1
        '
        Me.btnBottom1.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnBottom1.BackgroundImage = My.Resources.Resources.top_arrow
        Me.btnBottom1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBottom1.FlatAppearance.BorderSize = 0
        Me.btnBottom1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBottom1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBottom1.ForeColor = System.Drawing.Color.White
        Me.btnBottom1.Location = New System.Drawing.Point(0, 0)
        Me.btnBottom1.Name = "btnBottom1"
        Me.btnBottom1.Size = New System.Drawing.Size(41, 41)
        Me.btnBottom1.TabIndex = 19
        Me.btnBottom1.Tag = "btnTop"
        Me.btnBottom1.UseVisualStyleBackColor = False
        '
        'btnDown1
        '
        Me.btnDown1.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnDown1.BackgroundImage = My.Resources.Resources.up_arrow1
        Me.btnDown1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDown1.FlatAppearance.BorderSize = 0
        Me.btnDown1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDown1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDown1.ForeColor = System.Drawing.Color.White
        Me.btnDown1.Location = New System.Drawing.Point(42, 0)
        Me.btnDown1.Name = "btnDown1"
        Me.btnDown1.Size = New System.Drawing.Size(41, 41)
        Me.btnDown1.TabIndex = 20
        Me.btnDown1.Tag = "btnUp"
        Me.btnDown1.UseVisualStyleBackColor = False
        '
        'btnUp1
        '
        Me.btnUp1.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnUp1.BackgroundImage = My.Resources.Resources.down_arrow1
        Me.btnUp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUp1.FlatAppearance.BorderSize = 0
        Me.btnUp1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUp1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUp1.ForeColor = System.Drawing.Color.White
        Me.btnUp1.Location = New System.Drawing.Point(168, 0)
        Me.btnUp1.Name = "btnUp1"
        Me.btnUp1.Size = New System.Drawing.Size(41, 41)
        Me.btnUp1.TabIndex = 17
        Me.btnUp1.Tag = "btnDown"
        Me.btnUp1.UseVisualStyleBackColor = False
        '
        'btnTop1
        '
        Me.btnTop1.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnTop1.BackgroundImage = CType(resources.GetObject("btnTop1.BackgroundImage"), System.Drawing.Image)
        Me.btnTop1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTop1.FlatAppearance.BorderSize = 0
        Me.btnTop1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTop1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTop1.ForeColor = System.Drawing.Color.White
        Me.btnTop1.Location = New System.Drawing.Point(210, 0)
        Me.btnTop1.Name = "btnTop1"
        Me.btnTop1.Size = New System.Drawing.Size(41, 41)
        Me.btnTop1.TabIndex = 18
        Me.btnTop1.Tag = "btnBottom"
        Me.btnTop1.UseVisualStyleBackColor = False
        '
        'btnPicked1
        '
        Me.btnPicked1.BackgroundImage = My.Resources.Resources.pickedup_stamp
        Me.btnPicked1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPicked1.FlatAppearance.BorderSize = 0
        Me.btnPicked1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPicked1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPicked1.ForeColor = System.Drawing.Color.White
        Me.btnPicked1.Location = New System.Drawing.Point(0, 0)
        Me.btnPicked1.Name = "btnPicked1"
        Me.btnPicked1.Size = New System.Drawing.Size(100, 40)
        Me.btnPicked1.TabIndex = 31
        Me.btnPicked1.UseVisualStyleBackColor = True
        '
        'Button104
        '
        Me.Button104.BackgroundImage = My.Resources.Resources.mod_orange
        Me.Button104.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button104.FlatAppearance.BorderSize = 0
        Me.Button104.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button104.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button104.ForeColor = System.Drawing.Color.White
        Me.Button104.Location = New System.Drawing.Point(0, 0)
        Me.Button104.Name = "Button104"
        Me.Button104.Size = New System.Drawing.Size(100, 40)
        Me.Button104.TabIndex = 30
        Me.Button104.Tag = "btnColorOrange"
        Me.Button104.Text = "Mark As Complete"
        Me.Button104.UseVisualStyleBackColor = True
        '
        'Button86
        '
        Me.Button86.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button86.BackgroundImage = My.Resources.Resources.paid_stamp
        Me.Button86.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button86.FlatAppearance.BorderSize = 0
        Me.Button86.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button86.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button86.ForeColor = System.Drawing.Color.White
        Me.Button86.Location = New System.Drawing.Point(0, 0)
        Me.Button86.Name = "Button86"
        Me.Button86.Size = New System.Drawing.Size(60, 40)
        Me.Button86.TabIndex = 18
        Me.Button86.UseVisualStyleBackColor = False
        '
        'btnReprintCredit
        '
        Me.btnReprintCredit.BackgroundImage = CType(resources.GetObject("btnReprintCredit.BackgroundImage"), System.Drawing.Image)
        Me.btnReprintCredit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnReprintCredit.FlatAppearance.BorderSize = 0
        Me.btnReprintCredit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReprintCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReprintCredit.ForeColor = System.Drawing.Color.White
        Me.btnReprintCredit.Location = New System.Drawing.Point(549, 579)
        Me.btnReprintCredit.Name = "btnReprintCredit"
        Me.btnReprintCredit.Size = New System.Drawing.Size(115, 90)
        Me.btnReprintCredit.TabIndex = 55
        Me.btnReprintCredit.Tag = "btnColorGreen"
        Me.btnReprintCredit.Text = "Reprint Credit Receipts"
        Me.btnReprintCredit.UseVisualStyleBackColor = True
        Me.btnReprintCredit.Visible = False
        '
        'btnRering
        '
        Me.btnRering.BackgroundImage = CType(resources.GetObject("btnRering.BackgroundImage"), System.Drawing.Image)
        Me.btnRering.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRering.FlatAppearance.BorderSize = 0
        Me.btnRering.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRering.Location = New System.Drawing.Point(667, 579)
        Me.btnRering.Name = "btnRering"
        Me.btnRering.Size = New System.Drawing.Size(115, 90)
        Me.btnRering.TabIndex = 52
        Me.btnRering.Tag = "btnColorSapphire"
        Me.btnRering.UseVisualStyleBackColor = True
        Me.btnRering.Visible = False
        '
        'Button93
        '
        Me.Button93.BackgroundImage = CType(resources.GetObject("Button93.BackgroundImage"), System.Drawing.Image)
        Me.Button93.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button93.FlatAppearance.BorderSize = 0
        Me.Button93.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button93.Location = New System.Drawing.Point(0, 0)
        Me.Button93.Name = "Button93"
        Me.Button93.Size = New System.Drawing.Size(70, 70)
        Me.Button93.TabIndex = 43
        Me.Button93.Tag = "btnExit"
        Me.Button93.UseVisualStyleBackColor = True
        '
        'btnVoid
        '
        Me.btnVoid.BackgroundImage = CType(resources.GetObject("btnVoid.BackgroundImage"), System.Drawing.Image)
        Me.btnVoid.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnVoid.FlatAppearance.BorderSize = 0
        Me.btnVoid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVoid.Location = New System.Drawing.Point(785, 579)
        Me.btnVoid.Name = "btnVoid"
        Me.btnVoid.Size = New System.Drawing.Size(115, 90)
        Me.btnVoid.TabIndex = 42
        Me.btnVoid.Tag = "btnColorRed"
        Me.btnVoid.UseVisualStyleBackColor = True
        '
        'btnReprintReceipts
        '
        Me.btnReprintReceipts.BackgroundImage = CType(resources.GetObject("btnReprintReceipts.BackgroundImage"), System.Drawing.Image)
        Me.btnReprintReceipts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnReprintReceipts.FlatAppearance.BorderSize = 0
        Me.btnReprintReceipts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReprintReceipts.Location = New System.Drawing.Point(903, 579)
        Me.btnReprintReceipts.Name = "btnReprintReceipts"
        Me.btnReprintReceipts.Size = New System.Drawing.Size(115, 90)
        Me.btnReprintReceipts.TabIndex = 41
        Me.btnReprintReceipts.Tag = "btnColorGreen"
        Me.btnReprintReceipts.UseVisualStyleBackColor = True
        '
        'Button89
        '
        Me.Button89.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button89.BackgroundImage = CType(resources.GetObject("Button89.BackgroundImage"), System.Drawing.Image)
        Me.Button89.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button89.FlatAppearance.BorderSize = 0
        Me.Button89.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button89.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button89.ForeColor = System.Drawing.Color.White
        Me.Button89.Location = New System.Drawing.Point(290, 624)
        Me.Button89.Name = "Button89"
        Me.Button89.Size = New System.Drawing.Size(45, 45)
        Me.Button89.TabIndex = 15
        Me.Button89.Tag = "btnDown"
        Me.Button89.UseVisualStyleBackColor = False
        '
        'Button90
        '
        Me.Button90.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button90.BackgroundImage = CType(resources.GetObject("Button90.BackgroundImage"), System.Drawing.Image)
        Me.Button90.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button90.FlatAppearance.BorderSize = 0
        Me.Button90.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button90.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button90.ForeColor = System.Drawing.Color.White
        Me.Button90.Location = New System.Drawing.Point(290, 73)
        Me.Button90.Name = "Button90"
        Me.Button90.Size = New System.Drawing.Size(45, 45)
        Me.Button90.TabIndex = 16
        Me.Button90.Tag = "btnUp"
        Me.Button90.UseVisualStyleBackColor = False
        '
        'btnSearchTransactions
        '
        Me.btnSearchTransactions.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnSearchTransactions.BackgroundImage = CType(resources.GetObject("btnSearchTransactions.BackgroundImage"), System.Drawing.Image)
        Me.btnSearchTransactions.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSearchTransactions.FlatAppearance.BorderSize = 0
        Me.btnSearchTransactions.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearchTransactions.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearchTransactions.ForeColor = System.Drawing.Color.White
        Me.btnSearchTransactions.Location = New System.Drawing.Point(452, 410)
        Me.btnSearchTransactions.Name = "btnSearchTransactions"
        Me.btnSearchTransactions.Size = New System.Drawing.Size(115, 90)
        Me.btnSearchTransactions.TabIndex = 37
        Me.btnSearchTransactions.Tag = "btnColorGreen"
        Me.btnSearchTransactions.Text = "Search"
        Me.btnSearchTransactions.UseVisualStyleBackColor = False
        '
        'btnSearch
        '
        Me.btnSearch.BackgroundImage = CType(resources.GetObject("btnSearch.BackgroundImage"), System.Drawing.Image)
        Me.btnSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSearch.FlatAppearance.BorderSize = 0
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.ForeColor = System.Drawing.Color.White
        Me.btnSearch.Location = New System.Drawing.Point(0, 579)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(115, 90)
        Me.btnSearch.TabIndex = 35
        Me.btnSearch.Tag = "btnColorGreen"
        Me.btnSearch.Text = "Search Transactions"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'btnViewTransaction
        '
        Me.btnViewTransaction.BackgroundImage = CType(resources.GetObject("btnViewTransaction.BackgroundImage"), System.Drawing.Image)
        Me.btnViewTransaction.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnViewTransaction.FlatAppearance.BorderSize = 0
        Me.btnViewTransaction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnViewTransaction.Location = New System.Drawing.Point(903, 579)
        Me.btnViewTransaction.Name = "btnViewTransaction"
        Me.btnViewTransaction.Size = New System.Drawing.Size(115, 90)
        Me.btnViewTransaction.TabIndex = 36
        Me.btnViewTransaction.Tag = "btnColorSapphire"
        Me.btnViewTransaction.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button8.BackgroundImage = CType(resources.GetObject("Button8.BackgroundImage"), System.Drawing.Image)
        Me.Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.White
        Me.Button8.Location = New System.Drawing.Point(973, 531)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(45, 45)
        Me.Button8.TabIndex = 34
        Me.Button8.Tag = "btnDown"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button10.BackgroundImage = CType(resources.GetObject("Button10.BackgroundImage"), System.Drawing.Image)
        Me.Button10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.Color.White
        Me.Button10.Location = New System.Drawing.Point(973, 73)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(45, 45)
        Me.Button10.TabIndex = 35
        Me.Button10.Tag = "btnUp"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackgroundImage = CType(resources.GetObject("Button7.BackgroundImage"), System.Drawing.Image)
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Location = New System.Drawing.Point(3, 3)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(70, 70)
        Me.Button7.TabIndex = 33
        Me.Button7.Tag = "btnExit"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'pnlRefund
        '
        Me.pnlRefund.BackgroundImage = CType(resources.GetObject("pnlRefund.BackgroundImage"), System.Drawing.Image)
        Me.pnlRefund.Controls.Add(Me.txtTaxRate)
        Me.pnlRefund.Controls.Add(Me.Label97)
        Me.pnlRefund.Controls.Add(Me.txtReason)
        Me.pnlRefund.Controls.Add(Me.FlowLayoutPanel5)
        Me.pnlRefund.Controls.Add(Me.Button49)
    End Sub
End Class
