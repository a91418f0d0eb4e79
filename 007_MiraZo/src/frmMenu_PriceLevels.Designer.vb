<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu_PriceLevels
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
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtPrice10 = New System.Windows.Forms.TextBox()
        Me.txtPrice9 = New System.Windows.Forms.TextBox()
        Me.txtPrice8 = New System.Windows.Forms.TextBox()
        Me.txtPrice7 = New System.Windows.Forms.TextBox()
        Me.txtPrice6 = New System.Windows.Forms.TextBox()
        Me.txtPrice5 = New System.Windows.Forms.TextBox()
        Me.txtPrice4 = New System.Windows.Forms.TextBox()
        Me.txtPrice3 = New System.Windows.Forms.TextBox()
        Me.txtPrice2 = New System.Windows.Forms.TextBox()
        Me.txtPrice1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAbb10 = New System.Windows.Forms.MaskedTextBox()
        Me.txtName10 = New System.Windows.Forms.TextBox()
        Me.txtAbb9 = New System.Windows.Forms.MaskedTextBox()
        Me.txtName9 = New System.Windows.Forms.TextBox()
        Me.txtAbb8 = New System.Windows.Forms.MaskedTextBox()
        Me.txtName8 = New System.Windows.Forms.TextBox()
        Me.txtAbb7 = New System.Windows.Forms.MaskedTextBox()
        Me.txtName7 = New System.Windows.Forms.TextBox()
        Me.txtAbb6 = New System.Windows.Forms.MaskedTextBox()
        Me.txtName6 = New System.Windows.Forms.TextBox()
        Me.txtAbb5 = New System.Windows.Forms.MaskedTextBox()
        Me.txtName5 = New System.Windows.Forms.TextBox()
        Me.txtAbb4 = New System.Windows.Forms.MaskedTextBox()
        Me.txtName4 = New System.Windows.Forms.TextBox()
        Me.txtAbb3 = New System.Windows.Forms.MaskedTextBox()
        Me.txtName3 = New System.Windows.Forms.TextBox()
        Me.txtAbb2 = New System.Windows.Forms.MaskedTextBox()
        Me.txtName2 = New System.Windows.Forms.TextBox()
        Me.txtAbb1 = New System.Windows.Forms.MaskedTextBox()
        Me.txtName1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbType1 = New System.Windows.Forms.ComboBox()
        Me.cmbType2 = New System.Windows.Forms.ComboBox()
        Me.cmbType3 = New System.Windows.Forms.ComboBox()
        Me.cmbType4 = New System.Windows.Forms.ComboBox()
        Me.cmbType5 = New System.Windows.Forms.ComboBox()
        Me.cmbType10 = New System.Windows.Forms.ComboBox()
        Me.cmbType9 = New System.Windows.Forms.ComboBox()
        Me.cmbType8 = New System.Windows.Forms.ComboBox()
        Me.cmbType7 = New System.Windows.Forms.ComboBox()
        Me.cmbType6 = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.menu_red
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(3, 675)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(115, 90)
        Me.Button2.TabIndex = 30
        Me.Button2.Tag = "btnColorRed"
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.menu_green
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(906, 675)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(115, 90)
        Me.Button1.TabIndex = 31
        Me.Button1.Tag = "btnColorGreen"
        Me.Button1.Text = "Save"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'txtPrice10
        '
        Me.txtPrice10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice10.Location = New System.Drawing.Point(554, 481)
        Me.txtPrice10.Name = "txtPrice10"
        Me.txtPrice10.Size = New System.Drawing.Size(83, 22)
        Me.txtPrice10.TabIndex = 120
        '
        'txtPrice9
        '
        Me.txtPrice9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice9.Location = New System.Drawing.Point(554, 453)
        Me.txtPrice9.Name = "txtPrice9"
        Me.txtPrice9.Size = New System.Drawing.Size(83, 22)
        Me.txtPrice9.TabIndex = 119
        '
        'txtPrice8
        '
        Me.txtPrice8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice8.Location = New System.Drawing.Point(554, 425)
        Me.txtPrice8.Name = "txtPrice8"
        Me.txtPrice8.Size = New System.Drawing.Size(83, 22)
        Me.txtPrice8.TabIndex = 118
        '
        'txtPrice7
        '
        Me.txtPrice7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice7.Location = New System.Drawing.Point(554, 397)
        Me.txtPrice7.Name = "txtPrice7"
        Me.txtPrice7.Size = New System.Drawing.Size(83, 22)
        Me.txtPrice7.TabIndex = 117
        '
        'txtPrice6
        '
        Me.txtPrice6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice6.Location = New System.Drawing.Point(554, 369)
        Me.txtPrice6.Name = "txtPrice6"
        Me.txtPrice6.Size = New System.Drawing.Size(83, 22)
        Me.txtPrice6.TabIndex = 116
        '
        'txtPrice5
        '
        Me.txtPrice5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice5.Location = New System.Drawing.Point(554, 341)
        Me.txtPrice5.Name = "txtPrice5"
        Me.txtPrice5.Size = New System.Drawing.Size(83, 22)
        Me.txtPrice5.TabIndex = 115
        '
        'txtPrice4
        '
        Me.txtPrice4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice4.Location = New System.Drawing.Point(554, 313)
        Me.txtPrice4.Name = "txtPrice4"
        Me.txtPrice4.Size = New System.Drawing.Size(83, 22)
        Me.txtPrice4.TabIndex = 114
        '
        'txtPrice3
        '
        Me.txtPrice3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice3.Location = New System.Drawing.Point(554, 285)
        Me.txtPrice3.Name = "txtPrice3"
        Me.txtPrice3.Size = New System.Drawing.Size(83, 22)
        Me.txtPrice3.TabIndex = 113
        '
        'txtPrice2
        '
        Me.txtPrice2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice2.Location = New System.Drawing.Point(554, 257)
        Me.txtPrice2.Name = "txtPrice2"
        Me.txtPrice2.Size = New System.Drawing.Size(83, 22)
        Me.txtPrice2.TabIndex = 112
        '
        'txtPrice1
        '
        Me.txtPrice1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice1.Location = New System.Drawing.Point(554, 229)
        Me.txtPrice1.Name = "txtPrice1"
        Me.txtPrice1.Size = New System.Drawing.Size(83, 22)
        Me.txtPrice1.TabIndex = 111
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(528, 210)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(138, 16)
        Me.Label3.TabIndex = 110
        Me.Label3.Text = "Auto Price"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAbb10
        '
        Me.txtAbb10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAbb10.Location = New System.Drawing.Point(422, 481)
        Me.txtAbb10.Mask = "AAAAA"
        Me.txtAbb10.Name = "txtAbb10"
        Me.txtAbb10.Size = New System.Drawing.Size(100, 22)
        Me.txtAbb10.TabIndex = 105
        '
        'txtName10
        '
        Me.txtName10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName10.Location = New System.Drawing.Point(260, 481)
        Me.txtName10.Name = "txtName10"
        Me.txtName10.Size = New System.Drawing.Size(138, 22)
        Me.txtName10.TabIndex = 104
        '
        'txtAbb9
        '
        Me.txtAbb9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAbb9.Location = New System.Drawing.Point(422, 453)
        Me.txtAbb9.Mask = "AAAAA"
        Me.txtAbb9.Name = "txtAbb9"
        Me.txtAbb9.Size = New System.Drawing.Size(100, 22)
        Me.txtAbb9.TabIndex = 103
        '
        'txtName9
        '
        Me.txtName9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName9.Location = New System.Drawing.Point(260, 453)
        Me.txtName9.Name = "txtName9"
        Me.txtName9.Size = New System.Drawing.Size(138, 22)
        Me.txtName9.TabIndex = 102
        '
        'txtAbb8
        '
        Me.txtAbb8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAbb8.Location = New System.Drawing.Point(422, 425)
        Me.txtAbb8.Mask = "AAAAA"
        Me.txtAbb8.Name = "txtAbb8"
        Me.txtAbb8.Size = New System.Drawing.Size(100, 22)
        Me.txtAbb8.TabIndex = 101
        '
        'txtName8
        '
        Me.txtName8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName8.Location = New System.Drawing.Point(260, 425)
        Me.txtName8.Name = "txtName8"
        Me.txtName8.Size = New System.Drawing.Size(138, 22)
        Me.txtName8.TabIndex = 100
        '
        'txtAbb7
        '
        Me.txtAbb7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAbb7.Location = New System.Drawing.Point(422, 397)
        Me.txtAbb7.Mask = "AAAAA"
        Me.txtAbb7.Name = "txtAbb7"
        Me.txtAbb7.Size = New System.Drawing.Size(100, 22)
        Me.txtAbb7.TabIndex = 99
        '
        'txtName7
        '
        Me.txtName7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName7.Location = New System.Drawing.Point(260, 397)
        Me.txtName7.Name = "txtName7"
        Me.txtName7.Size = New System.Drawing.Size(138, 22)
        Me.txtName7.TabIndex = 98
        '
        'txtAbb6
        '
        Me.txtAbb6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAbb6.Location = New System.Drawing.Point(422, 369)
        Me.txtAbb6.Mask = "AAAAA"
        Me.txtAbb6.Name = "txtAbb6"
        Me.txtAbb6.Size = New System.Drawing.Size(100, 22)
        Me.txtAbb6.TabIndex = 97
        '
        'txtName6
        '
        Me.txtName6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName6.Location = New System.Drawing.Point(260, 369)
        Me.txtName6.Name = "txtName6"
        Me.txtName6.Size = New System.Drawing.Size(138, 22)
        Me.txtName6.TabIndex = 96
        '
        'txtAbb5
        '
        Me.txtAbb5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAbb5.Location = New System.Drawing.Point(422, 341)
        Me.txtAbb5.Mask = "AAAAA"
        Me.txtAbb5.Name = "txtAbb5"
        Me.txtAbb5.Size = New System.Drawing.Size(100, 22)
        Me.txtAbb5.TabIndex = 95
        '
        'txtName5
        '
        Me.txtName5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName5.Location = New System.Drawing.Point(260, 341)
        Me.txtName5.Name = "txtName5"
        Me.txtName5.Size = New System.Drawing.Size(138, 22)
        Me.txtName5.TabIndex = 94
        '
        'txtAbb4
        '
        Me.txtAbb4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAbb4.Location = New System.Drawing.Point(422, 313)
        Me.txtAbb4.Mask = "AAAAA"
        Me.txtAbb4.Name = "txtAbb4"
        Me.txtAbb4.Size = New System.Drawing.Size(100, 22)
        Me.txtAbb4.TabIndex = 93
        '
        'txtName4
        '
        Me.txtName4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName4.Location = New System.Drawing.Point(260, 313)
        Me.txtName4.Name = "txtName4"
        Me.txtName4.Size = New System.Drawing.Size(138, 22)
        Me.txtName4.TabIndex = 92
        '
        'txtAbb3
        '
        Me.txtAbb3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAbb3.Location = New System.Drawing.Point(422, 285)
        Me.txtAbb3.Mask = "AAAAA"
        Me.txtAbb3.Name = "txtAbb3"
        Me.txtAbb3.Size = New System.Drawing.Size(100, 22)
        Me.txtAbb3.TabIndex = 91
        '
        'txtName3
        '
        Me.txtName3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName3.Location = New System.Drawing.Point(260, 285)
        Me.txtName3.Name = "txtName3"
        Me.txtName3.Size = New System.Drawing.Size(138, 22)
        Me.txtName3.TabIndex = 90
        '
        'txtAbb2
        '
        Me.txtAbb2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAbb2.Location = New System.Drawing.Point(422, 257)
        Me.txtAbb2.Mask = "AAAAA"
        Me.txtAbb2.Name = "txtAbb2"
        Me.txtAbb2.Size = New System.Drawing.Size(100, 22)
        Me.txtAbb2.TabIndex = 89
        '
        'txtName2
        '
        Me.txtName2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName2.Location = New System.Drawing.Point(260, 257)
        Me.txtName2.Name = "txtName2"
        Me.txtName2.Size = New System.Drawing.Size(138, 22)
        Me.txtName2.TabIndex = 88
        '
        'txtAbb1
        '
        Me.txtAbb1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAbb1.Location = New System.Drawing.Point(422, 229)
        Me.txtAbb1.Mask = "AAAAA"
        Me.txtAbb1.Name = "txtAbb1"
        Me.txtAbb1.Size = New System.Drawing.Size(100, 22)
        Me.txtAbb1.TabIndex = 87
        '
        'txtName1
        '
        Me.txtName1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName1.Location = New System.Drawing.Point(260, 229)
        Me.txtName1.Name = "txtName1"
        Me.txtName1.Size = New System.Drawing.Size(138, 22)
        Me.txtName1.TabIndex = 86
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(419, 210)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 16)
        Me.Label1.TabIndex = 85
        Me.Label1.Text = "PreText"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(260, 210)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(138, 16)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "Price Level Name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(660, 210)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(121, 16)
        Me.Label4.TabIndex = 121
        Me.Label4.Text = "Pricing Type"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbType1
        '
        Me.cmbType1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType1.FormattingEnabled = True
        Me.cmbType1.Items.AddRange(New Object() {"Percentage", "Total Adjustment"})
        Me.cmbType1.Location = New System.Drawing.Point(660, 229)
        Me.cmbType1.Name = "cmbType1"
        Me.cmbType1.Size = New System.Drawing.Size(121, 21)
        Me.cmbType1.TabIndex = 122
        '
        'cmbType2
        '
        Me.cmbType2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType2.FormattingEnabled = True
        Me.cmbType2.Items.AddRange(New Object() {"Percentage", "Total Adjustment"})
        Me.cmbType2.Location = New System.Drawing.Point(660, 256)
        Me.cmbType2.Name = "cmbType2"
        Me.cmbType2.Size = New System.Drawing.Size(121, 21)
        Me.cmbType2.TabIndex = 123
        '
        'cmbType3
        '
        Me.cmbType3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType3.FormattingEnabled = True
        Me.cmbType3.Items.AddRange(New Object() {"Percentage", "Total Adjustment"})
        Me.cmbType3.Location = New System.Drawing.Point(660, 285)
        Me.cmbType3.Name = "cmbType3"
        Me.cmbType3.Size = New System.Drawing.Size(121, 21)
        Me.cmbType3.TabIndex = 124
        '
        'cmbType4
        '
        Me.cmbType4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType4.FormattingEnabled = True
        Me.cmbType4.Items.AddRange(New Object() {"Percentage", "Total Adjustment"})
        Me.cmbType4.Location = New System.Drawing.Point(660, 313)
        Me.cmbType4.Name = "cmbType4"
        Me.cmbType4.Size = New System.Drawing.Size(121, 21)
        Me.cmbType4.TabIndex = 125
        '
        'cmbType5
        '
        Me.cmbType5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType5.FormattingEnabled = True
        Me.cmbType5.Items.AddRange(New Object() {"Percentage", "Total Adjustment"})
        Me.cmbType5.Location = New System.Drawing.Point(660, 341)
        Me.cmbType5.Name = "cmbType5"
        Me.cmbType5.Size = New System.Drawing.Size(121, 21)
        Me.cmbType5.TabIndex = 126
        '
        'cmbType10
        '
        Me.cmbType10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType10.FormattingEnabled = True
        Me.cmbType10.Items.AddRange(New Object() {"Percentage", "Total Adjustment"})
        Me.cmbType10.Location = New System.Drawing.Point(660, 481)
        Me.cmbType10.Name = "cmbType10"
        Me.cmbType10.Size = New System.Drawing.Size(121, 21)
        Me.cmbType10.TabIndex = 131
        '
        'cmbType9
        '
        Me.cmbType9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType9.FormattingEnabled = True
        Me.cmbType9.Items.AddRange(New Object() {"Percentage", "Total Adjustment"})
        Me.cmbType9.Location = New System.Drawing.Point(660, 453)
        Me.cmbType9.Name = "cmbType9"
        Me.cmbType9.Size = New System.Drawing.Size(121, 21)
        Me.cmbType9.TabIndex = 130
        '
        'cmbType8
        '
        Me.cmbType8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType8.FormattingEnabled = True
        Me.cmbType8.Items.AddRange(New Object() {"Percentage", "Total Adjustment"})
        Me.cmbType8.Location = New System.Drawing.Point(660, 425)
        Me.cmbType8.Name = "cmbType8"
        Me.cmbType8.Size = New System.Drawing.Size(121, 21)
        Me.cmbType8.TabIndex = 129
        '
        'cmbType7
        '
        Me.cmbType7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType7.FormattingEnabled = True
        Me.cmbType7.Items.AddRange(New Object() {"Percentage", "Total Adjustment"})
        Me.cmbType7.Location = New System.Drawing.Point(660, 396)
        Me.cmbType7.Name = "cmbType7"
        Me.cmbType7.Size = New System.Drawing.Size(121, 21)
        Me.cmbType7.TabIndex = 128
        '
        'cmbType6
        '
        Me.cmbType6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType6.FormattingEnabled = True
        Me.cmbType6.Items.AddRange(New Object() {"Percentage", "Total Adjustment"})
        Me.cmbType6.Location = New System.Drawing.Point(660, 369)
        Me.cmbType6.Name = "cmbType6"
        Me.cmbType6.Size = New System.Drawing.Size(121, 21)
        Me.cmbType6.TabIndex = 127
        '
        'frmMenu_PriceLevels
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.cmbType10)
        Me.Controls.Add(Me.cmbType9)
        Me.Controls.Add(Me.cmbType8)
        Me.Controls.Add(Me.cmbType7)
        Me.Controls.Add(Me.cmbType6)
        Me.Controls.Add(Me.cmbType5)
        Me.Controls.Add(Me.cmbType4)
        Me.Controls.Add(Me.cmbType3)
        Me.Controls.Add(Me.cmbType2)
        Me.Controls.Add(Me.cmbType1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtPrice10)
        Me.Controls.Add(Me.txtPrice9)
        Me.Controls.Add(Me.txtPrice8)
        Me.Controls.Add(Me.txtPrice7)
        Me.Controls.Add(Me.txtPrice6)
        Me.Controls.Add(Me.txtPrice5)
        Me.Controls.Add(Me.txtPrice4)
        Me.Controls.Add(Me.txtPrice3)
        Me.Controls.Add(Me.txtPrice2)
        Me.Controls.Add(Me.txtPrice1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtAbb10)
        Me.Controls.Add(Me.txtName10)
        Me.Controls.Add(Me.txtAbb9)
        Me.Controls.Add(Me.txtName9)
        Me.Controls.Add(Me.txtAbb8)
        Me.Controls.Add(Me.txtName8)
        Me.Controls.Add(Me.txtAbb7)
        Me.Controls.Add(Me.txtName7)
        Me.Controls.Add(Me.txtAbb6)
        Me.Controls.Add(Me.txtName6)
        Me.Controls.Add(Me.txtAbb5)
        Me.Controls.Add(Me.txtName5)
        Me.Controls.Add(Me.txtAbb4)
        Me.Controls.Add(Me.txtName4)
        Me.Controls.Add(Me.txtAbb3)
        Me.Controls.Add(Me.txtName3)
        Me.Controls.Add(Me.txtAbb2)
        Me.Controls.Add(Me.txtName2)
        Me.Controls.Add(Me.txtAbb1)
        Me.Controls.Add(Me.txtName1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmMenu_PriceLevels"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modifier Text"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtPrice10 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice9 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice8 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice7 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice6 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice5 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice4 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAbb10 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtName10 As System.Windows.Forms.TextBox
    Friend WithEvents txtAbb9 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtName9 As System.Windows.Forms.TextBox
    Friend WithEvents txtAbb8 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtName8 As System.Windows.Forms.TextBox
    Friend WithEvents txtAbb7 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtName7 As System.Windows.Forms.TextBox
    Friend WithEvents txtAbb6 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtName6 As System.Windows.Forms.TextBox
    Friend WithEvents txtAbb5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtName5 As System.Windows.Forms.TextBox
    Friend WithEvents txtAbb4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtName4 As System.Windows.Forms.TextBox
    Friend WithEvents txtAbb3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtName3 As System.Windows.Forms.TextBox
    Friend WithEvents txtAbb2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtName2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAbb1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtName1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbType10 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbType9 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbType8 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbType7 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbType6 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbType5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbType4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbType3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbType2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbType1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
