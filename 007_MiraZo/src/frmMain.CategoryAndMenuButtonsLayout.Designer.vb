Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart10()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        '
        'btnSizeType12
        '
        Me.btnSizeType12.Name = "btnSizeType12"
        Me.btnSizeType12.Size = New System.Drawing.Size(71, 71)
        Me.btnSizeType12.TabIndex = 65
        Me.btnSizeType12.Text = "Button282"
        Me.btnSizeType12.UseVisualStyleBackColor = False
        Me.btnSizeType12.Visible = False
        '
        'btnSizeType13
        '
        Me.btnSizeType13.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType13.BackgroundImage = CType(resources.GetObject("btnSizeType13.BackgroundImage"), System.Drawing.Image)
        Me.btnSizeType13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType13.FlatAppearance.BorderSize = 0
        Me.btnSizeType13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType13.Location = New System.Drawing.Point(288, 72)
        Me.btnSizeType13.Name = "btnSizeType13"
        Me.btnSizeType13.Size = New System.Drawing.Size(71, 71)
        Me.btnSizeType13.TabIndex = 66
        Me.btnSizeType13.Text = "Button282"
        Me.btnSizeType13.UseVisualStyleBackColor = False
        Me.btnSizeType13.Visible = False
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
        Me.btnCat15.TabIndex = 16
        Me.btnCat15.Text = "Button295"
        Me.btnCat15.UseVisualStyleBackColor = False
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
        Me.btnCat16.TabIndex = 15
        Me.btnCat16.Text = "Button296"
        Me.btnCat16.UseVisualStyleBackColor = False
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
        Me.btnCat13.Text = "Button295"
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
        Me.btnCat8.Text = "Button286"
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
        Me.btnCat14.Text = "Button296"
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
        Me.btnCat11.Text = "Button293"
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
        Me.btnCat12.Text = "Button294"
        Me.btnCat12.UseVisualStyleBackColor = False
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
        Me.btnCat2.Text = "Button292"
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
        Me.btnCat3.Text = "Button291"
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
        Me.btnCat4.Text = "Button290"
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
        Me.btnCat5.Text = "Button289"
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
        Me.btnCat6.Text = "Button288"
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
        Me.btnCat7.Text = "Button287"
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
        Me.btnCat9.Text = "Button285"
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
        Me.btnCat10.Text = "Button284"
        Me.btnCat10.UseVisualStyleBackColor = False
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
        Me.btnCat1.Text = "Button282"
        Me.btnCat1.UseVisualStyleBackColor = False
        '
        'btnPage2
        '
        Me.btnPage2.BackColor = System.Drawing.Color.Transparent
        Me.btnPage2.BackgroundImage = CType(resources.GetObject("btnPage2.BackgroundImage"), System.Drawing.Image)
        Me.btnPage2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPage2.FlatAppearance.BorderSize = 0
        Me.btnPage2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPage2.Location = New System.Drawing.Point(101, 0)
        Me.btnPage2.Name = "btnPage2"
        Me.btnPage2.Size = New System.Drawing.Size(100, 71)
        Me.btnPage2.TabIndex = 8
        Me.btnPage2.Tag = "2"
        Me.btnPage2.Text = "Button282"
        Me.btnPage2.UseVisualStyleBackColor = False
        '
        'btnPage4
        '
        Me.btnPage4.BackColor = System.Drawing.Color.Transparent
        Me.btnPage4.BackgroundImage = CType(resources.GetObject("btnPage4.BackgroundImage"), System.Drawing.Image)
        Me.btnPage4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPage4.FlatAppearance.BorderSize = 0
        Me.btnPage4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPage4.Location = New System.Drawing.Point(303, 0)
        Me.btnPage4.Name = "btnPage4"
        Me.btnPage4.Size = New System.Drawing.Size(100, 71)
        Me.btnPage4.TabIndex = 11
        Me.btnPage4.Tag = "4"
        Me.btnPage4.Text = "Button282"
        Me.btnPage4.UseVisualStyleBackColor = False
        '
        'btnPage5
        '
        Me.btnPage5.BackColor = System.Drawing.Color.Transparent
        Me.btnPage5.BackgroundImage = CType(resources.GetObject("btnPage5.BackgroundImage"), System.Drawing.Image)
        Me.btnPage5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPage5.FlatAppearance.BorderSize = 0
        Me.btnPage5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPage5.Location = New System.Drawing.Point(404, 0)
        Me.btnPage5.Name = "btnPage5"
        Me.btnPage5.Size = New System.Drawing.Size(100, 71)
        Me.btnPage5.TabIndex = 10
        Me.btnPage5.Tag = "5"
        Me.btnPage5.Text = "Button282"
        Me.btnPage5.UseVisualStyleBackColor = False
        '
        'btnPage3
        '
        Me.btnPage3.BackColor = System.Drawing.Color.Transparent
        Me.btnPage3.BackgroundImage = CType(resources.GetObject("btnPage3.BackgroundImage"), System.Drawing.Image)
        Me.btnPage3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPage3.FlatAppearance.BorderSize = 0
        Me.btnPage3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPage3.Location = New System.Drawing.Point(202, 0)
        Me.btnPage3.Name = "btnPage3"
        Me.btnPage3.Size = New System.Drawing.Size(100, 71)
        Me.btnPage3.TabIndex = 9
        Me.btnPage3.Tag = "3"
        Me.btnPage3.Text = "Button282"
        Me.btnPage3.UseVisualStyleBackColor = False
        '
        'btnPage1
        '
        Me.btnPage1.BackColor = System.Drawing.Color.Transparent
        Me.btnPage1.BackgroundImage = CType(resources.GetObject("btnPage1.BackgroundImage"), System.Drawing.Image)
        Me.btnPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPage1.FlatAppearance.BorderSize = 0
        Me.btnPage1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPage1.Location = New System.Drawing.Point(0, 0)
        Me.btnPage1.Name = "btnPage1"
        Me.btnPage1.Size = New System.Drawing.Size(100, 71)
        Me.btnPage1.TabIndex = 7
        Me.btnPage1.Tag = "1"
        Me.btnPage1.Text = "Button282"
        Me.btnPage1.UseVisualStyleBackColor = False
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
    End Sub
End Class
