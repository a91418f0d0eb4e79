<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu_Cat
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtPos = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkOnlineStore = New System.Windows.Forms.CheckBox
        Me.chkBar = New System.Windows.Forms.CheckBox
        Me.chkTable = New System.Windows.Forms.CheckBox
        Me.chkDineIn = New System.Windows.Forms.CheckBox
        Me.chkDelivery = New System.Windows.Forms.CheckBox
        Me.chkTakeout = New System.Windows.Forms.CheckBox
        Me.chkOnline = New System.Windows.Forms.CheckBox
        Me.txtCatName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDesc = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtColor = New System.Windows.Forms.ComboBox
        Me.btnDelete = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnImage = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.imgDialog = New System.Windows.Forms.OpenFileDialog
        Me.lbxTimeSets = New System.Windows.Forms.CheckedListBox
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbxTimeSets)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtPos)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.txtCatName)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtDesc)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtColor)
        Me.Panel1.Location = New System.Drawing.Point(299, 33)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(427, 510)
        Me.Panel1.TabIndex = 25
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 164)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(129, 16)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Website Position:"
        '
        'txtPos
        '
        Me.txtPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPos.Location = New System.Drawing.Point(140, 161)
        Me.txtPos.Name = "txtPos"
        Me.txtPos.Size = New System.Drawing.Size(93, 22)
        Me.txtPos.TabIndex = 26
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Category Name:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkOnlineStore)
        Me.GroupBox1.Controls.Add(Me.chkBar)
        Me.GroupBox1.Controls.Add(Me.chkTable)
        Me.GroupBox1.Controls.Add(Me.chkDineIn)
        Me.GroupBox1.Controls.Add(Me.chkDelivery)
        Me.GroupBox1.Controls.Add(Me.chkTakeout)
        Me.GroupBox1.Controls.Add(Me.chkOnline)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 381)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(409, 126)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Order Method Availability"
        '
        'chkOnlineStore
        '
        Me.chkOnlineStore.AutoSize = True
        Me.chkOnlineStore.Location = New System.Drawing.Point(6, 103)
        Me.chkOnlineStore.Name = "chkOnlineStore"
        Me.chkOnlineStore.Size = New System.Drawing.Size(84, 17)
        Me.chkOnlineStore.TabIndex = 6
        Me.chkOnlineStore.Text = "Online Store"
        Me.chkOnlineStore.UseVisualStyleBackColor = True
        '
        'chkBar
        '
        Me.chkBar.AutoSize = True
        Me.chkBar.Location = New System.Drawing.Point(132, 65)
        Me.chkBar.Name = "chkBar"
        Me.chkBar.Size = New System.Drawing.Size(76, 17)
        Me.chkBar.TabIndex = 5
        Me.chkBar.Text = "Bar Orders"
        Me.chkBar.UseVisualStyleBackColor = True
        '
        'chkTable
        '
        Me.chkTable.AutoSize = True
        Me.chkTable.Location = New System.Drawing.Point(132, 42)
        Me.chkTable.Name = "chkTable"
        Me.chkTable.Size = New System.Drawing.Size(126, 17)
        Me.chkTable.TabIndex = 4
        Me.chkTable.Text = "Table Service Orders"
        Me.chkTable.UseVisualStyleBackColor = True
        '
        'chkDineIn
        '
        Me.chkDineIn.AutoSize = True
        Me.chkDineIn.Location = New System.Drawing.Point(132, 19)
        Me.chkDineIn.Name = "chkDineIn"
        Me.chkDineIn.Size = New System.Drawing.Size(94, 17)
        Me.chkDineIn.TabIndex = 3
        Me.chkDineIn.Text = "Dine In Orders"
        Me.chkDineIn.UseVisualStyleBackColor = True
        '
        'chkDelivery
        '
        Me.chkDelivery.AutoSize = True
        Me.chkDelivery.Location = New System.Drawing.Point(6, 65)
        Me.chkDelivery.Name = "chkDelivery"
        Me.chkDelivery.Size = New System.Drawing.Size(98, 17)
        Me.chkDelivery.TabIndex = 2
        Me.chkDelivery.Text = "Delivery Orders"
        Me.chkDelivery.UseVisualStyleBackColor = True
        '
        'chkTakeout
        '
        Me.chkTakeout.AutoSize = True
        Me.chkTakeout.Location = New System.Drawing.Point(6, 42)
        Me.chkTakeout.Name = "chkTakeout"
        Me.chkTakeout.Size = New System.Drawing.Size(100, 17)
        Me.chkTakeout.TabIndex = 1
        Me.chkTakeout.Text = "Takeout Orders"
        Me.chkTakeout.UseVisualStyleBackColor = True
        '
        'chkOnline
        '
        Me.chkOnline.AutoSize = True
        Me.chkOnline.Location = New System.Drawing.Point(6, 19)
        Me.chkOnline.Name = "chkOnline"
        Me.chkOnline.Size = New System.Drawing.Size(99, 17)
        Me.chkOnline.TabIndex = 0
        Me.chkOnline.Text = "Online Ordering"
        Me.chkOnline.UseVisualStyleBackColor = True
        '
        'txtCatName
        '
        Me.txtCatName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCatName.Location = New System.Drawing.Point(140, 15)
        Me.txtCatName.Name = "txtCatName"
        Me.txtCatName.Size = New System.Drawing.Size(277, 22)
        Me.txtCatName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(43, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Description:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(66, 222)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Timeset:"
        '
        'txtDesc
        '
        Me.txtDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc.Location = New System.Drawing.Point(140, 43)
        Me.txtDesc.Multiline = True
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(277, 112)
        Me.txtDesc.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(38, 192)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Button Color:"
        '
        'txtColor
        '
        Me.txtColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColor.FormattingEnabled = True
        Me.txtColor.Items.AddRange(New Object() {"Blue", "Gray", "Green", "Orange", "Pink", "Red", "Cardinal", "Dark Orange", "Everglade", "Lima", "Pacific Blue", "Pale Green", "Punch", "Purple", "Teal", "Yellow"})
        Me.txtColor.Location = New System.Drawing.Point(140, 189)
        Me.txtColor.Name = "txtColor"
        Me.txtColor.Size = New System.Drawing.Size(150, 24)
        Me.txtColor.TabIndex = 5
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_brown
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatAppearance.BorderSize = 0
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Location = New System.Drawing.Point(454, 675)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(115, 90)
        Me.btnDelete.TabIndex = 9
        Me.btnDelete.Tag = "btnColorGray"
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        Me.btnDelete.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_green
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(906, 675)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(115, 90)
        Me.Button1.TabIndex = 8
        Me.Button1.Tag = "btnColorGreen"
        Me.Button1.Text = "Save"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_red
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(3, 675)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(115, 90)
        Me.Button2.TabIndex = 7
        Me.Button2.Tag = "btnColorRed"
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnImage)
        Me.GroupBox3.Controls.Add(Me.Button8)
        Me.GroupBox3.Controls.Add(Me.Button7)
        Me.GroupBox3.Location = New System.Drawing.Point(732, 147)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(239, 170)
        Me.GroupBox3.TabIndex = 30
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Category Image"
        '
        'btnImage
        '
        Me.btnImage.BackColor = System.Drawing.Color.Transparent
        Me.btnImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImage.FlatAppearance.BorderSize = 0
        Me.btnImage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImage.Location = New System.Drawing.Point(84, 15)
        Me.btnImage.Name = "btnImage"
        Me.btnImage.Size = New System.Drawing.Size(71, 71)
        Me.btnImage.TabIndex = 27
        Me.btnImage.Tag = ""
        Me.btnImage.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Transparent
        Me.Button8.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_red
        Me.Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(3, 89)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(115, 75)
        Me.Button8.TabIndex = 26
        Me.Button8.Tag = "btnColorRed"
        Me.Button8.Text = "Remove Image"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_green
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(118, 89)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(115, 75)
        Me.Button7.TabIndex = 25
        Me.Button7.Tag = "btnColorGreen"
        Me.Button7.Text = "Add Image"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'imgDialog
        '
        Me.imgDialog.FileName = "OpenFileDialog1"
        '
        'lbxTimeSets
        '
        Me.lbxTimeSets.CheckOnClick = True
        Me.lbxTimeSets.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lbxTimeSets.FormattingEnabled = True
        Me.lbxTimeSets.Location = New System.Drawing.Point(140, 219)
        Me.lbxTimeSets.Name = "lbxTimeSets"
        Me.lbxTimeSets.Size = New System.Drawing.Size(277, 148)
        Me.lbxTimeSets.TabIndex = 32
        '
        'frmMenu_Cat
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmMenu_Cat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Category"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCatName As System.Windows.Forms.TextBox
    Public WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtColor As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkBar As System.Windows.Forms.CheckBox
    Friend WithEvents chkTable As System.Windows.Forms.CheckBox
    Friend WithEvents chkDineIn As System.Windows.Forms.CheckBox
    Friend WithEvents chkDelivery As System.Windows.Forms.CheckBox
    Friend WithEvents chkTakeout As System.Windows.Forms.CheckBox
    Friend WithEvents chkOnline As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPos As System.Windows.Forms.TextBox
    Friend WithEvents chkOnlineStore As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents imgDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnImage As System.Windows.Forms.Button
    Friend WithEvents lbxTimeSets As System.Windows.Forms.CheckedListBox
End Class
