<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu_Set_Edit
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
        Me.txtType = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSetName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblQuantity = New System.Windows.Forms.Label()
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.chkRequired = New System.Windows.Forms.CheckBox()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.chkPrint = New System.Windows.Forms.CheckBox()
        Me.chkOnline = New System.Windows.Forms.CheckBox()
        Me.chkMultiples = New System.Windows.Forms.CheckBox()
        Me.txtMultiples = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkDriveThru = New System.Windows.Forms.CheckBox()
        Me.chkToGo = New System.Windows.Forms.CheckBox()
        Me.chkForHere = New System.Windows.Forms.CheckBox()
        Me.chkBar = New System.Windows.Forms.CheckBox()
        Me.chkTable = New System.Windows.Forms.CheckBox()
        Me.chkDineIn = New System.Windows.Forms.CheckBox()
        Me.chkDelivery = New System.Windows.Forms.CheckBox()
        Me.chkTakeout = New System.Windows.Forms.CheckBox()
        Me.chkMultiSets = New System.Windows.Forms.CheckBox()
        Me.pnlMultiples = New System.Windows.Forms.Panel()
        Me.txtMultiVal5 = New System.Windows.Forms.TextBox()
        Me.txtMulti5 = New System.Windows.Forms.TextBox()
        Me.txtMultiVal4 = New System.Windows.Forms.TextBox()
        Me.txtMulti4 = New System.Windows.Forms.TextBox()
        Me.txtMultiVal3 = New System.Windows.Forms.TextBox()
        Me.txtMulti3 = New System.Windows.Forms.TextBox()
        Me.txtMultiVal2 = New System.Windows.Forms.TextBox()
        Me.txtMulti2 = New System.Windows.Forms.TextBox()
        Me.txtMultiVal1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMulti1 = New System.Windows.Forms.TextBox()
        Me.txtSort = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkAuto = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.pnlMultiples.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtType
        '
        Me.txtType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtType.FormattingEnabled = True
        Me.txtType.Items.AddRange(New Object() {"OptionSet", "TypeSet", "Split Quantity Typeset"})
        Me.txtType.Location = New System.Drawing.Point(437, 295)
        Me.txtType.Name = "txtType"
        Me.txtType.Size = New System.Drawing.Size(150, 24)
        Me.txtType.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(296, 298)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(135, 16)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Modifier Set Type:"
        '
        'txtSetName
        '
        Me.txtSetName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetName.Location = New System.Drawing.Point(437, 267)
        Me.txtSetName.Name = "txtSetName"
        Me.txtSetName.Size = New System.Drawing.Size(277, 22)
        Me.txtSetName.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(291, 270)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 16)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Modifier Set Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblQuantity
        '
        Me.lblQuantity.AutoSize = True
        Me.lblQuantity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuantity.Location = New System.Drawing.Point(363, 328)
        Me.lblQuantity.Name = "lblQuantity"
        Me.lblQuantity.Size = New System.Drawing.Size(68, 16)
        Me.lblQuantity.TabIndex = 17
        Me.lblQuantity.Text = "Quantity:"
        Me.lblQuantity.Visible = False
        '
        'txtQuantity
        '
        Me.txtQuantity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuantity.Location = New System.Drawing.Point(437, 325)
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.Size = New System.Drawing.Size(91, 22)
        Me.txtQuantity.TabIndex = 18
        Me.txtQuantity.Visible = False
        '
        'chkRequired
        '
        Me.chkRequired.AutoSize = True
        Me.chkRequired.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRequired.Location = New System.Drawing.Point(366, 386)
        Me.chkRequired.Name = "chkRequired"
        Me.chkRequired.Size = New System.Drawing.Size(93, 24)
        Me.chkRequired.TabIndex = 19
        Me.chkRequired.Text = "Required"
        Me.chkRequired.UseVisualStyleBackColor = True
        Me.chkRequired.Visible = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.BackgroundImage = My.Resources.Resources.menu_brown
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatAppearance.BorderSize = 0
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Location = New System.Drawing.Point(454, 675)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(115, 90)
        Me.btnDelete.TabIndex = 12
        Me.btnDelete.Tag = "btnColorGray"
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        Me.btnDelete.Visible = False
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
        Me.Button1.TabIndex = 11
        Me.Button1.Tag = "btnColorGreen"
        Me.Button1.Text = "Save"
        Me.Button1.UseVisualStyleBackColor = False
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
        Me.Button2.TabIndex = 10
        Me.Button2.Tag = "btnColorRed"
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'chkPrint
        '
        Me.chkPrint.AutoSize = True
        Me.chkPrint.Checked = True
        Me.chkPrint.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrint.Location = New System.Drawing.Point(366, 416)
        Me.chkPrint.Name = "chkPrint"
        Me.chkPrint.Size = New System.Drawing.Size(214, 24)
        Me.chkPrint.TabIndex = 21
        Me.chkPrint.Text = "Print on Customer Receipt"
        Me.chkPrint.UseVisualStyleBackColor = True
        '
        'chkOnline
        '
        Me.chkOnline.AutoSize = True
        Me.chkOnline.Checked = True
        Me.chkOnline.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOnline.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOnline.Location = New System.Drawing.Point(6, 21)
        Me.chkOnline.Name = "chkOnline"
        Me.chkOnline.Size = New System.Drawing.Size(73, 24)
        Me.chkOnline.TabIndex = 22
        Me.chkOnline.Text = "Online"
        Me.chkOnline.UseVisualStyleBackColor = True
        '
        'chkMultiples
        '
        Me.chkMultiples.AutoSize = True
        Me.chkMultiples.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMultiples.Location = New System.Drawing.Point(366, 446)
        Me.chkMultiples.Name = "chkMultiples"
        Me.chkMultiples.Size = New System.Drawing.Size(185, 24)
        Me.chkMultiples.TabIndex = 23
        Me.chkMultiples.Text = "Allow Mulitples.  Max ="
        Me.chkMultiples.UseVisualStyleBackColor = True
        Me.chkMultiples.Visible = False
        '
        'txtMultiples
        '
        Me.txtMultiples.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMultiples.Location = New System.Drawing.Point(554, 447)
        Me.txtMultiples.Name = "txtMultiples"
        Me.txtMultiples.Size = New System.Drawing.Size(60, 22)
        Me.txtMultiples.TabIndex = 24
        Me.txtMultiples.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkDriveThru)
        Me.GroupBox1.Controls.Add(Me.chkToGo)
        Me.GroupBox1.Controls.Add(Me.chkForHere)
        Me.GroupBox1.Controls.Add(Me.chkBar)
        Me.GroupBox1.Controls.Add(Me.chkTable)
        Me.GroupBox1.Controls.Add(Me.chkDineIn)
        Me.GroupBox1.Controls.Add(Me.chkDelivery)
        Me.GroupBox1.Controls.Add(Me.chkTakeout)
        Me.GroupBox1.Controls.Add(Me.chkOnline)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(366, 507)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(379, 119)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Availability"
        '
        'chkDriveThru
        '
        Me.chkDriveThru.AutoSize = True
        Me.chkDriveThru.Checked = True
        Me.chkDriveThru.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDriveThru.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDriveThru.Location = New System.Drawing.Point(248, 81)
        Me.chkDriveThru.Name = "chkDriveThru"
        Me.chkDriveThru.Size = New System.Drawing.Size(100, 24)
        Me.chkDriveThru.TabIndex = 26
        Me.chkDriveThru.Text = "Drive Thru"
        Me.chkDriveThru.UseVisualStyleBackColor = True
        '
        'chkToGo
        '
        Me.chkToGo.AutoSize = True
        Me.chkToGo.Checked = True
        Me.chkToGo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkToGo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkToGo.Location = New System.Drawing.Point(248, 51)
        Me.chkToGo.Name = "chkToGo"
        Me.chkToGo.Size = New System.Drawing.Size(72, 24)
        Me.chkToGo.TabIndex = 29
        Me.chkToGo.Text = "To Go"
        Me.chkToGo.UseVisualStyleBackColor = True
        '
        'chkForHere
        '
        Me.chkForHere.AutoSize = True
        Me.chkForHere.Checked = True
        Me.chkForHere.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkForHere.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkForHere.Location = New System.Drawing.Point(248, 21)
        Me.chkForHere.Name = "chkForHere"
        Me.chkForHere.Size = New System.Drawing.Size(91, 24)
        Me.chkForHere.TabIndex = 28
        Me.chkForHere.Text = "For Here"
        Me.chkForHere.UseVisualStyleBackColor = True
        '
        'chkBar
        '
        Me.chkBar.AutoSize = True
        Me.chkBar.Checked = True
        Me.chkBar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBar.Location = New System.Drawing.Point(113, 81)
        Me.chkBar.Name = "chkBar"
        Me.chkBar.Size = New System.Drawing.Size(53, 24)
        Me.chkBar.TabIndex = 27
        Me.chkBar.Text = "Bar"
        Me.chkBar.UseVisualStyleBackColor = True
        '
        'chkTable
        '
        Me.chkTable.AutoSize = True
        Me.chkTable.Checked = True
        Me.chkTable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTable.Location = New System.Drawing.Point(113, 51)
        Me.chkTable.Name = "chkTable"
        Me.chkTable.Size = New System.Drawing.Size(123, 24)
        Me.chkTable.TabIndex = 26
        Me.chkTable.Text = "Table Service"
        Me.chkTable.UseVisualStyleBackColor = True
        '
        'chkDineIn
        '
        Me.chkDineIn.AutoSize = True
        Me.chkDineIn.Checked = True
        Me.chkDineIn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDineIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDineIn.Location = New System.Drawing.Point(113, 21)
        Me.chkDineIn.Name = "chkDineIn"
        Me.chkDineIn.Size = New System.Drawing.Size(79, 24)
        Me.chkDineIn.TabIndex = 25
        Me.chkDineIn.Text = "Dine In"
        Me.chkDineIn.UseVisualStyleBackColor = True
        '
        'chkDelivery
        '
        Me.chkDelivery.AutoSize = True
        Me.chkDelivery.Checked = True
        Me.chkDelivery.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDelivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDelivery.Location = New System.Drawing.Point(6, 81)
        Me.chkDelivery.Name = "chkDelivery"
        Me.chkDelivery.Size = New System.Drawing.Size(83, 24)
        Me.chkDelivery.TabIndex = 24
        Me.chkDelivery.Text = "Delivery"
        Me.chkDelivery.UseVisualStyleBackColor = True
        '
        'chkTakeout
        '
        Me.chkTakeout.AutoSize = True
        Me.chkTakeout.Checked = True
        Me.chkTakeout.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTakeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTakeout.Location = New System.Drawing.Point(6, 51)
        Me.chkTakeout.Name = "chkTakeout"
        Me.chkTakeout.Size = New System.Drawing.Size(86, 24)
        Me.chkTakeout.TabIndex = 23
        Me.chkTakeout.Text = "Takeout"
        Me.chkTakeout.UseVisualStyleBackColor = True
        '
        'chkMultiSets
        '
        Me.chkMultiSets.AutoSize = True
        Me.chkMultiSets.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMultiSets.Location = New System.Drawing.Point(3, 3)
        Me.chkMultiSets.Name = "chkMultiSets"
        Me.chkMultiSets.Size = New System.Drawing.Size(123, 24)
        Me.chkMultiSets.TabIndex = 26
        Me.chkMultiSets.Text = "Use Multiples"
        Me.chkMultiSets.UseVisualStyleBackColor = True
        '
        'pnlMultiples
        '
        Me.pnlMultiples.Controls.Add(Me.txtMultiVal5)
        Me.pnlMultiples.Controls.Add(Me.txtMulti5)
        Me.pnlMultiples.Controls.Add(Me.txtMultiVal4)
        Me.pnlMultiples.Controls.Add(Me.txtMulti4)
        Me.pnlMultiples.Controls.Add(Me.txtMultiVal3)
        Me.pnlMultiples.Controls.Add(Me.txtMulti3)
        Me.pnlMultiples.Controls.Add(Me.txtMultiVal2)
        Me.pnlMultiples.Controls.Add(Me.txtMulti2)
        Me.pnlMultiples.Controls.Add(Me.txtMultiVal1)
        Me.pnlMultiples.Controls.Add(Me.Label4)
        Me.pnlMultiples.Controls.Add(Me.Label2)
        Me.pnlMultiples.Controls.Add(Me.txtMulti1)
        Me.pnlMultiples.Controls.Add(Me.chkMultiSets)
        Me.pnlMultiples.Location = New System.Drawing.Point(751, 318)
        Me.pnlMultiples.Name = "pnlMultiples"
        Me.pnlMultiples.Size = New System.Drawing.Size(261, 200)
        Me.pnlMultiples.TabIndex = 27
        Me.pnlMultiples.Visible = False
        '
        'txtMultiVal5
        '
        Me.txtMultiVal5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMultiVal5.Location = New System.Drawing.Point(171, 167)
        Me.txtMultiVal5.Name = "txtMultiVal5"
        Me.txtMultiVal5.Size = New System.Drawing.Size(87, 22)
        Me.txtMultiVal5.TabIndex = 38
        '
        'txtMulti5
        '
        Me.txtMulti5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMulti5.Location = New System.Drawing.Point(3, 167)
        Me.txtMulti5.Name = "txtMulti5"
        Me.txtMulti5.Size = New System.Drawing.Size(162, 22)
        Me.txtMulti5.TabIndex = 37
        Me.txtMulti5.Tag = "0"
        '
        'txtMultiVal4
        '
        Me.txtMultiVal4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMultiVal4.Location = New System.Drawing.Point(171, 139)
        Me.txtMultiVal4.Name = "txtMultiVal4"
        Me.txtMultiVal4.Size = New System.Drawing.Size(87, 22)
        Me.txtMultiVal4.TabIndex = 36
        '
        'txtMulti4
        '
        Me.txtMulti4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMulti4.Location = New System.Drawing.Point(3, 139)
        Me.txtMulti4.Name = "txtMulti4"
        Me.txtMulti4.Size = New System.Drawing.Size(162, 22)
        Me.txtMulti4.TabIndex = 35
        Me.txtMulti4.Tag = "0"
        '
        'txtMultiVal3
        '
        Me.txtMultiVal3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMultiVal3.Location = New System.Drawing.Point(171, 111)
        Me.txtMultiVal3.Name = "txtMultiVal3"
        Me.txtMultiVal3.Size = New System.Drawing.Size(87, 22)
        Me.txtMultiVal3.TabIndex = 34
        '
        'txtMulti3
        '
        Me.txtMulti3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMulti3.Location = New System.Drawing.Point(3, 111)
        Me.txtMulti3.Name = "txtMulti3"
        Me.txtMulti3.Size = New System.Drawing.Size(162, 22)
        Me.txtMulti3.TabIndex = 33
        Me.txtMulti3.Tag = "0"
        '
        'txtMultiVal2
        '
        Me.txtMultiVal2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMultiVal2.Location = New System.Drawing.Point(171, 83)
        Me.txtMultiVal2.Name = "txtMultiVal2"
        Me.txtMultiVal2.Size = New System.Drawing.Size(87, 22)
        Me.txtMultiVal2.TabIndex = 32
        '
        'txtMulti2
        '
        Me.txtMulti2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMulti2.Location = New System.Drawing.Point(3, 83)
        Me.txtMulti2.Name = "txtMulti2"
        Me.txtMulti2.Size = New System.Drawing.Size(162, 22)
        Me.txtMulti2.TabIndex = 31
        Me.txtMulti2.Tag = "0"
        '
        'txtMultiVal1
        '
        Me.txtMultiVal1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMultiVal1.Location = New System.Drawing.Point(171, 55)
        Me.txtMultiVal1.Name = "txtMultiVal1"
        Me.txtMultiVal1.Size = New System.Drawing.Size(87, 22)
        Me.txtMultiVal1.TabIndex = 30
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(168, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Value"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 16)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Name"
        '
        'txtMulti1
        '
        Me.txtMulti1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMulti1.Location = New System.Drawing.Point(3, 55)
        Me.txtMulti1.Name = "txtMulti1"
        Me.txtMulti1.Size = New System.Drawing.Size(162, 22)
        Me.txtMulti1.TabIndex = 27
        Me.txtMulti1.Tag = "0"
        '
        'txtSort
        '
        Me.txtSort.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSort.Location = New System.Drawing.Point(437, 354)
        Me.txtSort.Name = "txtSort"
        Me.txtSort.Size = New System.Drawing.Size(91, 22)
        Me.txtSort.TabIndex = 29
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(348, 357)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 16)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "Sort Order:"
        '
        'chkAuto
        '
        Me.chkAuto.AutoSize = True
        Me.chkAuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAuto.Location = New System.Drawing.Point(366, 476)
        Me.chkAuto.Name = "chkAuto"
        Me.chkAuto.Size = New System.Drawing.Size(175, 24)
        Me.chkAuto.TabIndex = 30
        Me.chkAuto.Text = "Auto Add All Options"
        Me.chkAuto.UseVisualStyleBackColor = True
        '
        'frmMenu_Set_Edit
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.chkAuto)
        Me.Controls.Add(Me.txtSort)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.pnlMultiples)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtMultiples)
        Me.Controls.Add(Me.chkMultiples)
        Me.Controls.Add(Me.chkPrint)
        Me.Controls.Add(Me.chkRequired)
        Me.Controls.Add(Me.txtQuantity)
        Me.Controls.Add(Me.lblQuantity)
        Me.Controls.Add(Me.txtType)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSetName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmMenu_Set_Edit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Edit"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlMultiples.ResumeLayout(False)
        Me.pnlMultiples.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtType As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSetName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblQuantity As System.Windows.Forms.Label
    Friend WithEvents txtQuantity As System.Windows.Forms.TextBox
    Friend WithEvents chkRequired As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrint As System.Windows.Forms.CheckBox
    Friend WithEvents chkOnline As System.Windows.Forms.CheckBox
    Friend WithEvents txtMultiples As System.Windows.Forms.TextBox
    Friend WithEvents chkMultiples As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDriveThru As System.Windows.Forms.CheckBox
    Friend WithEvents chkToGo As System.Windows.Forms.CheckBox
    Friend WithEvents chkForHere As System.Windows.Forms.CheckBox
    Friend WithEvents chkBar As System.Windows.Forms.CheckBox
    Friend WithEvents chkTable As System.Windows.Forms.CheckBox
    Friend WithEvents chkDineIn As System.Windows.Forms.CheckBox
    Friend WithEvents chkDelivery As System.Windows.Forms.CheckBox
    Friend WithEvents chkTakeout As System.Windows.Forms.CheckBox
    Friend WithEvents pnlMultiples As System.Windows.Forms.Panel
    Friend WithEvents txtMultiVal5 As System.Windows.Forms.TextBox
    Friend WithEvents txtMulti5 As System.Windows.Forms.TextBox
    Friend WithEvents txtMultiVal4 As System.Windows.Forms.TextBox
    Friend WithEvents txtMulti4 As System.Windows.Forms.TextBox
    Friend WithEvents txtMultiVal3 As System.Windows.Forms.TextBox
    Friend WithEvents txtMulti3 As System.Windows.Forms.TextBox
    Friend WithEvents txtMultiVal2 As System.Windows.Forms.TextBox
    Friend WithEvents txtMulti2 As System.Windows.Forms.TextBox
    Friend WithEvents txtMultiVal1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMulti1 As System.Windows.Forms.TextBox
    Friend WithEvents chkMultiSets As System.Windows.Forms.CheckBox
    Friend WithEvents txtSort As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkAuto As System.Windows.Forms.CheckBox
End Class
