Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.btnOptions50.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions50.FlatAppearance.BorderSize = 0
        Me.btnOptions50.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions50.ForeColor = System.Drawing.Color.White
        Me.btnOptions50.Location = New System.Drawing.Point(576, 216)
        Me.btnOptions50.Name = "btnOptions50"
        Me.btnOptions50.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions50.TabIndex = 72
        Me.btnOptions50.UseVisualStyleBackColor = False
        Me.btnOptions50.Visible = False
        '
        'btnOptions44
        '
        Me.btnOptions44.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions44.BackgroundImage = CType(resources.GetObject("btnOptions44.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions44.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions44.FlatAppearance.BorderSize = 0
        Me.btnOptions44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions44.ForeColor = System.Drawing.Color.White
        Me.btnOptions44.Location = New System.Drawing.Point(504, 216)
        Me.btnOptions44.Name = "btnOptions44"
        Me.btnOptions44.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions44.TabIndex = 71
        Me.btnOptions44.UseVisualStyleBackColor = False
        Me.btnOptions44.Visible = False
        '
        'btnOptions38
        '
        Me.btnOptions38.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions38.BackgroundImage = CType(resources.GetObject("btnOptions38.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions38.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions38.FlatAppearance.BorderSize = 0
        Me.btnOptions38.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions38.ForeColor = System.Drawing.Color.White
        Me.btnOptions38.Location = New System.Drawing.Point(432, 216)
        Me.btnOptions38.Name = "btnOptions38"
        Me.btnOptions38.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions38.TabIndex = 70
        Me.btnOptions38.UseVisualStyleBackColor = False
        Me.btnOptions38.Visible = False
        '
        'btnOptions49
        '
        Me.btnOptions49.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions49.BackgroundImage = CType(resources.GetObject("btnOptions49.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions49.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions49.FlatAppearance.BorderSize = 0
        Me.btnOptions49.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions49.ForeColor = System.Drawing.Color.White
        Me.btnOptions49.Location = New System.Drawing.Point(576, 144)
        Me.btnOptions49.Name = "btnOptions49"
        Me.btnOptions49.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions49.TabIndex = 69
        Me.btnOptions49.UseVisualStyleBackColor = False
        Me.btnOptions49.Visible = False
        '
        'btnOptions43
        '
        Me.btnOptions43.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions43.BackgroundImage = CType(resources.GetObject("btnOptions43.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions43.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions43.FlatAppearance.BorderSize = 0
        Me.btnOptions43.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions43.ForeColor = System.Drawing.Color.White
        Me.btnOptions43.Location = New System.Drawing.Point(504, 144)
        Me.btnOptions43.Name = "btnOptions43"
        Me.btnOptions43.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions43.TabIndex = 68
        Me.btnOptions43.UseVisualStyleBackColor = False
        Me.btnOptions43.Visible = False
        '
        'btnOptions37
        '
        Me.btnOptions37.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions37.BackgroundImage = CType(resources.GetObject("btnOptions37.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions37.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions37.FlatAppearance.BorderSize = 0
        Me.btnOptions37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions37.ForeColor = System.Drawing.Color.White
        Me.btnOptions37.Location = New System.Drawing.Point(432, 144)
        Me.btnOptions37.Name = "btnOptions37"
        Me.btnOptions37.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions37.TabIndex = 67
        Me.btnOptions37.UseVisualStyleBackColor = False
        Me.btnOptions37.Visible = False
        '
        'btnOptions36
        '
        Me.btnOptions36.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions36.BackgroundImage = CType(resources.GetObject("btnOptions36.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions36.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions36.FlatAppearance.BorderSize = 0
        Me.btnOptions36.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions36.ForeColor = System.Drawing.Color.White
        Me.btnOptions36.Location = New System.Drawing.Point(360, 504)
        Me.btnOptions36.Name = "btnOptions36"
        Me.btnOptions36.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions36.TabIndex = 60
        Me.btnOptions36.UseVisualStyleBackColor = False
        Me.btnOptions36.Visible = False
        '
        'btnOptions30
        '
        Me.btnOptions30.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions30.BackgroundImage = CType(resources.GetObject("btnOptions30.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions30.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions30.FlatAppearance.BorderSize = 0
        Me.btnOptions30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions30.ForeColor = System.Drawing.Color.White
        Me.btnOptions30.Location = New System.Drawing.Point(288, 504)
        Me.btnOptions30.Name = "btnOptions30"
        Me.btnOptions30.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions30.TabIndex = 59
        Me.btnOptions30.UseVisualStyleBackColor = False
        Me.btnOptions30.Visible = False
        '
        'btnOptions24
        '
        Me.btnOptions24.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions24.BackgroundImage = CType(resources.GetObject("btnOptions24.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions24.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions24.FlatAppearance.BorderSize = 0
        Me.btnOptions24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions24.ForeColor = System.Drawing.Color.White
        Me.btnOptions24.Location = New System.Drawing.Point(216, 504)
        Me.btnOptions24.Name = "btnOptions24"
        Me.btnOptions24.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions24.TabIndex = 58
        Me.btnOptions24.UseVisualStyleBackColor = False
        Me.btnOptions24.Visible = False
        '
        'btnOptions18
        '
        Me.btnOptions18.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions18.BackgroundImage = CType(resources.GetObject("btnOptions18.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions18.FlatAppearance.BorderSize = 0
        Me.btnOptions18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions18.ForeColor = System.Drawing.Color.White
        Me.btnOptions18.Location = New System.Drawing.Point(144, 504)
        Me.btnOptions18.Name = "btnOptions18"
        Me.btnOptions18.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions18.TabIndex = 57
        Me.btnOptions18.UseVisualStyleBackColor = False
        Me.btnOptions18.Visible = False
        '
        'btnOptions12
        '
        Me.btnOptions12.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions12.BackgroundImage = CType(resources.GetObject("btnOptions12.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions12.FlatAppearance.BorderSize = 0
        Me.btnOptions12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions12.ForeColor = System.Drawing.Color.White
        Me.btnOptions12.Location = New System.Drawing.Point(72, 504)
        Me.btnOptions12.Name = "btnOptions12"
        Me.btnOptions12.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions12.TabIndex = 56
        Me.btnOptions12.UseVisualStyleBackColor = False
        Me.btnOptions12.Visible = False
        '
        'btnOptions6
        '
        Me.btnOptions6.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions6.BackgroundImage = CType(resources.GetObject("btnOptions6.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions6.FlatAppearance.BorderSize = 0
        Me.btnOptions6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions6.ForeColor = System.Drawing.Color.White
        Me.btnOptions6.Location = New System.Drawing.Point(0, 504)
        Me.btnOptions6.Name = "btnOptions6"
        Me.btnOptions6.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions6.TabIndex = 55
        Me.btnOptions6.UseVisualStyleBackColor = False
        Me.btnOptions6.Visible = False
        '
        'btnOptions35
        '
        Me.btnOptions35.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions35.BackgroundImage = CType(resources.GetObject("btnOptions35.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions35.FlatAppearance.BorderSize = 0
        Me.btnOptions35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions35.ForeColor = System.Drawing.Color.White
        Me.btnOptions35.Location = New System.Drawing.Point(360, 432)
        Me.btnOptions35.Name = "btnOptions35"
        Me.btnOptions35.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions35.TabIndex = 54
        Me.btnOptions35.UseVisualStyleBackColor = False
        Me.btnOptions35.Visible = False
        '
        'btnOptions29
        '
        Me.btnOptions29.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions29.BackgroundImage = CType(resources.GetObject("btnOptions29.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions29.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions29.FlatAppearance.BorderSize = 0
        Me.btnOptions29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions29.ForeColor = System.Drawing.Color.White
        Me.btnOptions29.Location = New System.Drawing.Point(288, 432)
        Me.btnOptions29.Name = "btnOptions29"
        Me.btnOptions29.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions29.TabIndex = 53
        Me.btnOptions29.UseVisualStyleBackColor = False
        Me.btnOptions29.Visible = False
        '
        'btnOptions23
        '
        Me.btnOptions23.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions23.BackgroundImage = CType(resources.GetObject("btnOptions23.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions23.FlatAppearance.BorderSize = 0
        Me.btnOptions23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions23.ForeColor = System.Drawing.Color.White
        Me.btnOptions23.Location = New System.Drawing.Point(216, 432)
        Me.btnOptions23.Name = "btnOptions23"
        Me.btnOptions23.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions23.TabIndex = 52
        Me.btnOptions23.UseVisualStyleBackColor = False
        Me.btnOptions23.Visible = False
        '
        'btnOptions17
        '
        Me.btnOptions17.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions17.BackgroundImage = CType(resources.GetObject("btnOptions17.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions17.FlatAppearance.BorderSize = 0
        Me.btnOptions17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions17.ForeColor = System.Drawing.Color.White
        Me.btnOptions17.Location = New System.Drawing.Point(144, 432)
        Me.btnOptions17.Name = "btnOptions17"
        Me.btnOptions17.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions17.TabIndex = 51
        Me.btnOptions17.UseVisualStyleBackColor = False
        Me.btnOptions17.Visible = False
        '
        'btnOptions11
        '
        Me.btnOptions11.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions11.BackgroundImage = CType(resources.GetObject("btnOptions11.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions11.FlatAppearance.BorderSize = 0
        Me.btnOptions11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions11.ForeColor = System.Drawing.Color.White
        Me.btnOptions11.Location = New System.Drawing.Point(72, 432)
        Me.btnOptions11.Name = "btnOptions11"
        Me.btnOptions11.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions11.TabIndex = 50
        Me.btnOptions11.UseVisualStyleBackColor = False
        Me.btnOptions11.Visible = False
        '
        'btnOptions5
        '
        Me.btnOptions5.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions5.BackgroundImage = CType(resources.GetObject("btnOptions5.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions5.FlatAppearance.BorderSize = 0
        Me.btnOptions5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions5.ForeColor = System.Drawing.Color.White
        Me.btnOptions5.Location = New System.Drawing.Point(0, 432)
        Me.btnOptions5.Name = "btnOptions5"
        Me.btnOptions5.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions5.TabIndex = 49
        Me.btnOptions5.UseVisualStyleBackColor = False
        Me.btnOptions5.Visible = False
        '
        'btnOptions34
        '
        Me.btnOptions34.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions34.BackgroundImage = CType(resources.GetObject("btnOptions34.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions34.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions34.FlatAppearance.BorderSize = 0
        Me.btnOptions34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions34.ForeColor = System.Drawing.Color.White
        Me.btnOptions34.Location = New System.Drawing.Point(360, 360)
        Me.btnOptions34.Name = "btnOptions34"
        Me.btnOptions34.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions34.TabIndex = 48
        Me.btnOptions34.UseVisualStyleBackColor = False
        Me.btnOptions34.Visible = False
        '
        'btnOptions28
        '
        Me.btnOptions28.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions28.BackgroundImage = CType(resources.GetObject("btnOptions28.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions28.FlatAppearance.BorderSize = 0
        Me.btnOptions28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions28.ForeColor = System.Drawing.Color.White
        Me.btnOptions28.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnOptions28.Location = New System.Drawing.Point(288, 360)
        Me.btnOptions28.Name = "btnOptions28"
        Me.btnOptions28.Padding = New System.Windows.Forms.Padding(3)
        Me.btnOptions28.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions28.TabIndex = 47
        Me.btnOptions28.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnOptions28.UseVisualStyleBackColor = False
        Me.btnOptions28.Visible = False
        '
        'btnOptions22
        '
        Me.btnOptions22.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions22.BackgroundImage = CType(resources.GetObject("btnOptions22.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions22.FlatAppearance.BorderSize = 0
        Me.btnOptions22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions22.ForeColor = System.Drawing.Color.White
        Me.btnOptions22.Location = New System.Drawing.Point(216, 360)
        Me.btnOptions22.Name = "btnOptions22"
        Me.btnOptions22.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions22.TabIndex = 46
        Me.btnOptions22.UseVisualStyleBackColor = False
        Me.btnOptions22.Visible = False
        '
        'btnOptions16
        '
        Me.btnOptions16.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions16.BackgroundImage = CType(resources.GetObject("btnOptions16.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions16.FlatAppearance.BorderSize = 0
        Me.btnOptions16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions16.ForeColor = System.Drawing.Color.White
        Me.btnOptions16.Location = New System.Drawing.Point(144, 360)
        Me.btnOptions16.Name = "btnOptions16"
        Me.btnOptions16.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions16.TabIndex = 45
        Me.btnOptions16.UseVisualStyleBackColor = False
        Me.btnOptions16.Visible = False
        '
        'btnOptions10
        '
        Me.btnOptions10.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions10.BackgroundImage = CType(resources.GetObject("btnOptions10.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions10.FlatAppearance.BorderSize = 0
        Me.btnOptions10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions10.ForeColor = System.Drawing.Color.White
        Me.btnOptions10.Location = New System.Drawing.Point(72, 360)
        Me.btnOptions10.Name = "btnOptions10"
        Me.btnOptions10.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions10.TabIndex = 44
        Me.btnOptions10.UseVisualStyleBackColor = False
        Me.btnOptions10.Visible = False
        '
        'btnOptions4
        '
        Me.btnOptions4.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions4.BackgroundImage = CType(resources.GetObject("btnOptions4.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions4.FlatAppearance.BorderSize = 0
        Me.btnOptions4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions4.ForeColor = System.Drawing.Color.White
        Me.btnOptions4.Location = New System.Drawing.Point(0, 360)
        Me.btnOptions4.Name = "btnOptions4"
        Me.btnOptions4.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions4.TabIndex = 43
        Me.btnOptions4.UseVisualStyleBackColor = False
        Me.btnOptions4.Visible = False
        '
        'btnOptions33
        '
        Me.btnOptions33.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions33.BackgroundImage = CType(resources.GetObject("btnOptions33.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions33.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions33.FlatAppearance.BorderSize = 0
        Me.btnOptions33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions33.ForeColor = System.Drawing.Color.White
        Me.btnOptions33.Location = New System.Drawing.Point(360, 288)
        Me.btnOptions33.Name = "btnOptions33"
        Me.btnOptions33.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions33.TabIndex = 42
        Me.btnOptions33.UseVisualStyleBackColor = False
        Me.btnOptions33.Visible = False
        '
        'btnOptions27
        '
        Me.btnOptions27.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions27.BackgroundImage = CType(resources.GetObject("btnOptions27.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions27.FlatAppearance.BorderSize = 0
        Me.btnOptions27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions27.ForeColor = System.Drawing.Color.White
        Me.btnOptions27.Location = New System.Drawing.Point(288, 288)
        Me.btnOptions27.Name = "btnOptions27"
        Me.btnOptions27.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions27.TabIndex = 41
        Me.btnOptions27.UseVisualStyleBackColor = False
        Me.btnOptions27.Visible = False
        '
        'btnOptions21
        '
        Me.btnOptions21.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions21.BackgroundImage = CType(resources.GetObject("btnOptions21.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions21.FlatAppearance.BorderSize = 0
        Me.btnOptions21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions21.ForeColor = System.Drawing.Color.White
        Me.btnOptions21.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnOptions21.Location = New System.Drawing.Point(216, 288)
        Me.btnOptions21.Name = "btnOptions21"
        Me.btnOptions21.Padding = New System.Windows.Forms.Padding(3)
        Me.btnOptions21.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions21.TabIndex = 40
        Me.btnOptions21.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnOptions21.UseVisualStyleBackColor = False
        Me.btnOptions21.Visible = False
        '
        'btnOptions15
        '
        Me.btnOptions15.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions15.BackgroundImage = CType(resources.GetObject("btnOptions15.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions15.FlatAppearance.BorderSize = 0
        Me.btnOptions15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions15.ForeColor = System.Drawing.Color.White
        Me.btnOptions15.Location = New System.Drawing.Point(144, 288)
        Me.btnOptions15.Name = "btnOptions15"
        Me.btnOptions15.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions15.TabIndex = 39
        Me.btnOptions15.UseVisualStyleBackColor = False
        Me.btnOptions15.Visible = False
        '
        'btnOptions9
        '
        Me.btnOptions9.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions9.BackgroundImage = CType(resources.GetObject("btnOptions9.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions9.FlatAppearance.BorderSize = 0
        Me.btnOptions9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions9.ForeColor = System.Drawing.Color.White
        Me.btnOptions9.Location = New System.Drawing.Point(72, 288)
        Me.btnOptions9.Name = "btnOptions9"
        Me.btnOptions9.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions9.TabIndex = 38
        Me.btnOptions9.UseVisualStyleBackColor = False
        Me.btnOptions9.Visible = False
        '
        'btnOptions3
        '
        Me.btnOptions3.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions3.BackgroundImage = CType(resources.GetObject("btnOptions3.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions3.FlatAppearance.BorderSize = 0
        Me.btnOptions3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions3.ForeColor = System.Drawing.Color.White
        Me.btnOptions3.Location = New System.Drawing.Point(0, 288)
        Me.btnOptions3.Name = "btnOptions3"
        Me.btnOptions3.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions3.TabIndex = 37
        Me.btnOptions3.UseVisualStyleBackColor = False
        Me.btnOptions3.Visible = False
        '
        'btnOptions32
        '
        Me.btnOptions32.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions32.BackgroundImage = CType(resources.GetObject("btnOptions32.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions32.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions32.FlatAppearance.BorderSize = 0
        Me.btnOptions32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions32.ForeColor = System.Drawing.Color.White
        Me.btnOptions32.Location = New System.Drawing.Point(360, 216)
        Me.btnOptions32.Name = "btnOptions32"
        Me.btnOptions32.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions32.TabIndex = 36
        Me.btnOptions32.UseVisualStyleBackColor = False
        Me.btnOptions32.Visible = False
        '
        'btnOptions26
        '
        Me.btnOptions26.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions26.BackgroundImage = CType(resources.GetObject("btnOptions26.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions26.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions26.FlatAppearance.BorderSize = 0
        Me.btnOptions26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions26.ForeColor = System.Drawing.Color.White
        Me.btnOptions26.Location = New System.Drawing.Point(288, 216)
        Me.btnOptions26.Name = "btnOptions26"
        Me.btnOptions26.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions26.TabIndex = 35
        Me.btnOptions26.UseVisualStyleBackColor = False
        Me.btnOptions26.Visible = False
        '
        'btnOptions20
        '
        Me.btnOptions20.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions20.BackgroundImage = CType(resources.GetObject("btnOptions20.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions20.FlatAppearance.BorderSize = 0
        Me.btnOptions20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions20.ForeColor = System.Drawing.Color.White
        Me.btnOptions20.Location = New System.Drawing.Point(216, 216)
        Me.btnOptions20.Name = "btnOptions20"
        Me.btnOptions20.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions20.TabIndex = 34
        Me.btnOptions20.UseVisualStyleBackColor = False
        Me.btnOptions20.Visible = False
        '
        'btnOptions14
        '
        Me.btnOptions14.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions14.BackgroundImage = CType(resources.GetObject("btnOptions14.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions14.FlatAppearance.BorderSize = 0
        Me.btnOptions14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions14.ForeColor = System.Drawing.Color.White
        Me.btnOptions14.Location = New System.Drawing.Point(144, 216)
        Me.btnOptions14.Name = "btnOptions14"
        Me.btnOptions14.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions14.TabIndex = 33
        Me.btnOptions14.UseVisualStyleBackColor = False
        Me.btnOptions14.Visible = False
        '
        'btnOptions8
        '
        Me.btnOptions8.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions8.BackgroundImage = CType(resources.GetObject("btnOptions8.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions8.FlatAppearance.BorderSize = 0
        Me.btnOptions8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions8.ForeColor = System.Drawing.Color.White
        Me.btnOptions8.Location = New System.Drawing.Point(72, 216)
        Me.btnOptions8.Name = "btnOptions8"
        Me.btnOptions8.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions8.TabIndex = 32
        Me.btnOptions8.UseVisualStyleBackColor = False
        Me.btnOptions8.Visible = False
        '
        'btnOptions2
        '
        Me.btnOptions2.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions2.BackgroundImage = CType(resources.GetObject("btnOptions2.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions2.FlatAppearance.BorderSize = 0
        Me.btnOptions2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions2.ForeColor = System.Drawing.Color.White
        Me.btnOptions2.Location = New System.Drawing.Point(0, 216)
        Me.btnOptions2.Name = "btnOptions2"
        Me.btnOptions2.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions2.TabIndex = 31
        Me.btnOptions2.UseVisualStyleBackColor = False
        Me.btnOptions2.Visible = False
        '
        'btnOptions31
        '
        Me.btnOptions31.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions31.BackgroundImage = CType(resources.GetObject("btnOptions31.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions31.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions31.FlatAppearance.BorderSize = 0
        Me.btnOptions31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions31.ForeColor = System.Drawing.Color.White
        Me.btnOptions31.Location = New System.Drawing.Point(360, 144)
        Me.btnOptions31.Name = "btnOptions31"
        Me.btnOptions31.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions31.TabIndex = 30
        Me.btnOptions31.UseVisualStyleBackColor = False
        Me.btnOptions31.Visible = False
        '
        'btnOptions25
        '
        Me.btnOptions25.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions25.BackgroundImage = CType(resources.GetObject("btnOptions25.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions25.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions25.FlatAppearance.BorderSize = 0
        Me.btnOptions25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions25.ForeColor = System.Drawing.Color.White
        Me.btnOptions25.Location = New System.Drawing.Point(288, 144)
        Me.btnOptions25.Name = "btnOptions25"
        Me.btnOptions25.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions25.TabIndex = 29
        Me.btnOptions25.UseVisualStyleBackColor = False
        Me.btnOptions25.Visible = False
        '
        'btnOptions19
        '
        Me.btnOptions19.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions19.BackgroundImage = CType(resources.GetObject("btnOptions19.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions19.FlatAppearance.BorderSize = 0
        Me.btnOptions19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions19.ForeColor = System.Drawing.Color.White
        Me.btnOptions19.Location = New System.Drawing.Point(216, 144)
        Me.btnOptions19.Name = "btnOptions19"
        Me.btnOptions19.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions19.TabIndex = 28
        Me.btnOptions19.UseVisualStyleBackColor = False
        Me.btnOptions19.Visible = False
        '
        'btnOptions13
        '
        Me.btnOptions13.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions13.BackgroundImage = CType(resources.GetObject("btnOptions13.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions13.FlatAppearance.BorderSize = 0
        Me.btnOptions13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions13.ForeColor = System.Drawing.Color.White
        Me.btnOptions13.Location = New System.Drawing.Point(144, 144)
        Me.btnOptions13.Name = "btnOptions13"
        Me.btnOptions13.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions13.TabIndex = 27
        Me.btnOptions13.UseVisualStyleBackColor = False
        Me.btnOptions13.Visible = False
        '
        'btnOptions7
        '
        Me.btnOptions7.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions7.BackgroundImage = CType(resources.GetObject("btnOptions7.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions7.FlatAppearance.BorderSize = 0
        Me.btnOptions7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions7.ForeColor = System.Drawing.Color.White
        Me.btnOptions7.Location = New System.Drawing.Point(72, 144)
        Me.btnOptions7.Name = "btnOptions7"
        Me.btnOptions7.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions7.TabIndex = 26
        Me.btnOptions7.UseVisualStyleBackColor = False
        Me.btnOptions7.Visible = False
        '
        'btnOptions1
        '
        Me.btnOptions1.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions1.BackgroundImage = CType(resources.GetObject("btnOptions1.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions1.FlatAppearance.BorderSize = 0
        Me.btnOptions1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions1.ForeColor = System.Drawing.Color.White
        Me.btnOptions1.Location = New System.Drawing.Point(0, 144)
        Me.btnOptions1.Name = "btnOptions1"
        Me.btnOptions1.Size = New System.Drawing.Size(71, 71)
        Me.btnOptions1.TabIndex = 25
        Me.btnOptions1.UseVisualStyleBackColor = False
        Me.btnOptions1.Visible = False
        '
        'btnDone
        '
        Me.btnDone.BackColor = System.Drawing.Color.Transparent
        Me.btnDone.BackgroundImage = CType(resources.GetObject("btnDone.BackgroundImage"), System.Drawing.Image)
        Me.btnDone.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDone.FlatAppearance.BorderSize = 0
        Me.btnDone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDone.Location = New System.Drawing.Point(576, 0)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(71, 71)
        Me.btnDone.TabIndex = 21
        Me.btnDone.Tag = "btnColorRed"
        Me.btnDone.UseVisualStyleBackColor = False
        '
        'btnSizeType16
        '
        Me.btnSizeType16.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType16.BackgroundImage = CType(resources.GetObject("btnSizeType16.BackgroundImage"), System.Drawing.Image)
        Me.btnSizeType16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType16.FlatAppearance.BorderSize = 0
        Me.btnSizeType16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType16.Location = New System.Drawing.Point(504, 72)
        Me.btnSizeType16.Name = "btnSizeType16"
        Me.btnSizeType16.Size = New System.Drawing.Size(71, 71)
        Me.btnSizeType16.TabIndex = 90
        Me.btnSizeType16.Text = "Button282"
        Me.btnSizeType16.UseVisualStyleBackColor = False
        Me.btnSizeType16.Visible = False
        '
        'btnSizeType1
        '
        Me.btnSizeType1.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType1.BackgroundImage = CType(resources.GetObject("btnSizeType1.BackgroundImage"), System.Drawing.Image)
        Me.btnSizeType1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType1.FlatAppearance.BorderSize = 0
        Me.btnSizeType1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType1.Location = New System.Drawing.Point(0, 0)
        Me.btnSizeType1.Name = "btnSizeType1"
        Me.btnSizeType1.Size = New System.Drawing.Size(71, 71)
        Me.btnSizeType1.TabIndex = 3
        Me.btnSizeType1.Text = "Button282"
        Me.btnSizeType1.UseVisualStyleBackColor = False
        Me.btnSizeType1.Visible = False
        '
        'btnSizeType15
        '
        Me.btnSizeType15.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType15.BackgroundImage = CType(resources.GetObject("btnSizeType15.BackgroundImage"), System.Drawing.Image)
        Me.btnSizeType15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType15.FlatAppearance.BorderSize = 0
        Me.btnSizeType15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType15.Location = New System.Drawing.Point(432, 72)
        Me.btnSizeType15.Name = "btnSizeType15"
        Me.btnSizeType15.Size = New System.Drawing.Size(71, 71)
        Me.btnSizeType15.TabIndex = 89
        Me.btnSizeType15.Text = "Button282"
        Me.btnSizeType15.UseVisualStyleBackColor = False
        Me.btnSizeType15.Visible = False
        '
        'btnSizeType9
        '
        Me.btnSizeType9.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType9.BackgroundImage = CType(resources.GetObject("btnSizeType9.BackgroundImage"), System.Drawing.Image)
        Me.btnSizeType9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType9.FlatAppearance.BorderSize = 0
        Me.btnSizeType9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType9.Location = New System.Drawing.Point(0, 72)
        Me.btnSizeType9.Name = "btnSizeType9"
        Me.btnSizeType9.Size = New System.Drawing.Size(71, 71)
        Me.btnSizeType9.TabIndex = 62
        Me.btnSizeType9.Text = "Button282"
        Me.btnSizeType9.UseVisualStyleBackColor = False
        Me.btnSizeType9.Visible = False
        '
        'btnSizeType14
        '
        Me.btnSizeType14.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType14.BackgroundImage = CType(resources.GetObject("btnSizeType14.BackgroundImage"), System.Drawing.Image)
        Me.btnSizeType14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType14.FlatAppearance.BorderSize = 0
        Me.btnSizeType14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType14.Location = New System.Drawing.Point(360, 72)
        Me.btnSizeType14.Name = "btnSizeType14"
        Me.btnSizeType14.Size = New System.Drawing.Size(71, 71)
        Me.btnSizeType14.TabIndex = 88
        Me.btnSizeType14.Text = "Button282"
        Me.btnSizeType14.UseVisualStyleBackColor = False
        Me.btnSizeType14.Visible = False
        '
        'btnSizeType2
        '
        Me.btnSizeType2.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType2.BackgroundImage = CType(resources.GetObject("btnSizeType2.BackgroundImage"), System.Drawing.Image)
        Me.btnSizeType2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType2.FlatAppearance.BorderSize = 0
        Me.btnSizeType2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType2.Location = New System.Drawing.Point(72, 0)
        Me.btnSizeType2.Name = "btnSizeType2"
        Me.btnSizeType2.Size = New System.Drawing.Size(71, 71)
        Me.btnSizeType2.TabIndex = 4
        Me.btnSizeType2.Text = "Button282"
        Me.btnSizeType2.UseVisualStyleBackColor = False
        Me.btnSizeType2.Visible = False
        '
        'btnSizeType8
        '
        Me.btnSizeType8.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType8.BackgroundImage = CType(resources.GetObject("btnSizeType8.BackgroundImage"), System.Drawing.Image)
        Me.btnSizeType8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType8.FlatAppearance.BorderSize = 0
        Me.btnSizeType8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType8.Location = New System.Drawing.Point(504, 0)
        Me.btnSizeType8.Name = "btnSizeType8"
        Me.btnSizeType8.Size = New System.Drawing.Size(71, 71)
        Me.btnSizeType8.TabIndex = 87
        Me.btnSizeType8.Text = "Button282"
        Me.btnSizeType8.UseVisualStyleBackColor = False
        Me.btnSizeType8.Visible = False
        '
        'btnSizeType3
        '
        Me.btnSizeType3.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType3.BackgroundImage = CType(resources.GetObject("btnSizeType3.BackgroundImage"), System.Drawing.Image)
        Me.btnSizeType3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType3.FlatAppearance.BorderSize = 0
        Me.btnSizeType3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType3.Location = New System.Drawing.Point(144, 0)
        Me.btnSizeType3.Name = "btnSizeType3"
        Me.btnSizeType3.Size = New System.Drawing.Size(71, 71)
        Me.btnSizeType3.TabIndex = 5
        Me.btnSizeType3.Text = "Button282"
        Me.btnSizeType3.UseVisualStyleBackColor = False
        Me.btnSizeType3.Visible = False
        '
        'btnSizeType7
        '
        Me.btnSizeType7.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType7.BackgroundImage = CType(resources.GetObject("btnSizeType7.BackgroundImage"), System.Drawing.Image)
        Me.btnSizeType7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType7.FlatAppearance.BorderSize = 0
        Me.btnSizeType7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType7.Location = New System.Drawing.Point(432, 0)
        Me.btnSizeType7.Name = "btnSizeType7"
        Me.btnSizeType7.Size = New System.Drawing.Size(71, 71)
        Me.btnSizeType7.TabIndex = 86
        Me.btnSizeType7.Text = "Button282"
        Me.btnSizeType7.UseVisualStyleBackColor = False
        Me.btnSizeType7.Visible = False
        '
        'btnSizeType4
        '
        Me.btnSizeType4.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType4.BackgroundImage = CType(resources.GetObject("btnSizeType4.BackgroundImage"), System.Drawing.Image)
        Me.btnSizeType4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType4.FlatAppearance.BorderSize = 0
        Me.btnSizeType4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType4.Location = New System.Drawing.Point(216, 0)
        Me.btnSizeType4.Name = "btnSizeType4"
        Me.btnSizeType4.Size = New System.Drawing.Size(71, 71)
        Me.btnSizeType4.TabIndex = 6
        Me.btnSizeType4.Text = "Button282"
        Me.btnSizeType4.UseVisualStyleBackColor = False
        Me.btnSizeType4.Visible = False
        '
        'btnSizeType6
        '
        Me.btnSizeType6.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType6.BackgroundImage = CType(resources.GetObject("btnSizeType6.BackgroundImage"), System.Drawing.Image)
        Me.btnSizeType6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType6.FlatAppearance.BorderSize = 0
        Me.btnSizeType6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType6.Location = New System.Drawing.Point(360, 0)
        Me.btnSizeType6.Name = "btnSizeType6"
        Me.btnSizeType6.Size = New System.Drawing.Size(71, 71)
        Me.btnSizeType6.TabIndex = 85
        Me.btnSizeType6.Text = "Button282"
        Me.btnSizeType6.UseVisualStyleBackColor = False
        Me.btnSizeType6.Visible = False
        '
        'btnSizeType5
        '
        Me.btnSizeType5.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType5.BackgroundImage = CType(resources.GetObject("btnSizeType5.BackgroundImage"), System.Drawing.Image)
        Me.btnSizeType5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType5.FlatAppearance.BorderSize = 0
        Me.btnSizeType5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType5.Location = New System.Drawing.Point(288, 0)
        Me.btnSizeType5.Name = "btnSizeType5"
        Me.btnSizeType5.Size = New System.Drawing.Size(71, 71)
        Me.btnSizeType5.TabIndex = 61
        Me.btnSizeType5.Text = "Button282"
        Me.btnSizeType5.UseVisualStyleBackColor = False
        Me.btnSizeType5.Visible = False
        '
        'btnSizeType10
        '
        Me.btnSizeType10.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType10.BackgroundImage = CType(resources.GetObject("btnSizeType10.BackgroundImage"), System.Drawing.Image)
        Me.btnSizeType10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType10.FlatAppearance.BorderSize = 0
        Me.btnSizeType10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType10.Location = New System.Drawing.Point(72, 72)
        Me.btnSizeType10.Name = "btnSizeType10"
        Me.btnSizeType10.Size = New System.Drawing.Size(71, 71)
        Me.btnSizeType10.TabIndex = 63
        Me.btnSizeType10.Text = "Button282"
        Me.btnSizeType10.UseVisualStyleBackColor = False
        Me.btnSizeType10.Visible = False
        '
        'btnSizeType11
        '
        Me.btnSizeType11.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType11.BackgroundImage = CType(resources.GetObject("btnSizeType11.BackgroundImage"), System.Drawing.Image)
        Me.btnSizeType11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType11.FlatAppearance.BorderSize = 0
        Me.btnSizeType11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType11.Location = New System.Drawing.Point(144, 72)
        Me.btnSizeType11.Name = "btnSizeType11"
        Me.btnSizeType11.Size = New System.Drawing.Size(71, 71)
        Me.btnSizeType11.TabIndex = 64
        Me.btnSizeType11.Text = "Button282"
        Me.btnSizeType11.UseVisualStyleBackColor = False
        Me.btnSizeType11.Visible = False
        '
        'btnSizeType12
        '
        Me.btnSizeType12.BackColor = System.Drawing.Color.Transparent
        Me.btnSizeType12.BackgroundImage = CType(resources.GetObject("btnSizeType12.BackgroundImage"), System.Drawing.Image)
        Me.btnSizeType12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSizeType12.FlatAppearance.BorderSize = 0
        Me.btnSizeType12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSizeType12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSizeType12.Location = New System.Drawing.Point(216, 72)
    End Sub
End Class
