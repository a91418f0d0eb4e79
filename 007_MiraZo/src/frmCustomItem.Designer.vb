<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomItem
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPrice = New System.Windows.Forms.TextBox()
        Me.cmbTaxcode = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbPrinter1 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbPrinter2 = New System.Windows.Forms.ComboBox()
        Me.btnSubmitItem = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbPrinter3 = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(111, 113)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(190, 35)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "Item Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtName
        '
        Me.txtName.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(307, 111)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(364, 35)
        Me.txtName.TabIndex = 64
        '
        'Label94
        '
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold)
        Me.Label94.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label94.Location = New System.Drawing.Point(0, 0)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(800, 75)
        Me.Label94.TabIndex = 66
        Me.Label94.Text = "Create Custom Item"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(111, 154)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(190, 35)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = "Item Price:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPrice
        '
        Me.txtPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice.Location = New System.Drawing.Point(307, 152)
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(141, 35)
        Me.txtPrice.TabIndex = 67
        '
        'cmbTaxcode
        '
        Me.cmbTaxcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaxcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTaxcode.ForeColor = System.Drawing.Color.Black
        Me.cmbTaxcode.FormattingEnabled = True
        Me.cmbTaxcode.Location = New System.Drawing.Point(307, 193)
        Me.cmbTaxcode.Name = "cmbTaxcode"
        Me.cmbTaxcode.Size = New System.Drawing.Size(234, 32)
        Me.cmbTaxcode.TabIndex = 69
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(111, 191)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(190, 35)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "Taxcode:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(111, 229)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(190, 35)
        Me.Label4.TabIndex = 72
        Me.Label4.Text = "Printer 1:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPrinter1
        '
        Me.cmbPrinter1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrinter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPrinter1.ForeColor = System.Drawing.Color.Black
        Me.cmbPrinter1.FormattingEnabled = True
        Me.cmbPrinter1.Location = New System.Drawing.Point(307, 231)
        Me.cmbPrinter1.Name = "cmbPrinter1"
        Me.cmbPrinter1.Size = New System.Drawing.Size(234, 32)
        Me.cmbPrinter1.TabIndex = 71
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(111, 267)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(190, 35)
        Me.Label5.TabIndex = 74
        Me.Label5.Text = "Printer 2:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPrinter2
        '
        Me.cmbPrinter2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrinter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPrinter2.ForeColor = System.Drawing.Color.Black
        Me.cmbPrinter2.FormattingEnabled = True
        Me.cmbPrinter2.Location = New System.Drawing.Point(307, 269)
        Me.cmbPrinter2.Name = "cmbPrinter2"
        Me.cmbPrinter2.Size = New System.Drawing.Size(234, 32)
        Me.cmbPrinter2.TabIndex = 73
        '
        'btnSubmitItem
        '
        Me.btnSubmitItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSubmitItem.BackColor = System.Drawing.Color.Transparent
        Me.btnSubmitItem.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_green
        Me.btnSubmitItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSubmitItem.FlatAppearance.BorderSize = 0
        Me.btnSubmitItem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSubmitItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSubmitItem.Location = New System.Drawing.Point(285, 375)
        Me.btnSubmitItem.Name = "btnSubmitItem"
        Me.btnSubmitItem.Size = New System.Drawing.Size(230, 180)
        Me.btnSubmitItem.TabIndex = 75
        Me.btnSubmitItem.Tag = "btnColorGreen"
        Me.btnSubmitItem.Text = "Submit Item"
        Me.btnSubmitItem.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_red
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(3, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(70, 70)
        Me.Button1.TabIndex = 76
        Me.Button1.Tag = "btnExit"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(111, 305)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(190, 35)
        Me.Label6.TabIndex = 78
        Me.Label6.Text = "Printer 3:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPrinter3
        '
        Me.cmbPrinter3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrinter3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPrinter3.ForeColor = System.Drawing.Color.Black
        Me.cmbPrinter3.FormattingEnabled = True
        Me.cmbPrinter3.Location = New System.Drawing.Point(307, 307)
        Me.cmbPrinter3.Name = "cmbPrinter3"
        Me.cmbPrinter3.Size = New System.Drawing.Size(234, 32)
        Me.cmbPrinter3.TabIndex = 77
        '
        'frmCustomItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbPrinter3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnSubmitItem)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbPrinter2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbPrinter1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbTaxcode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtPrice)
        Me.Controls.Add(Me.Label94)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCustomItem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Custom Item"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents cmbTaxcode As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbPrinter1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbPrinter2 As System.Windows.Forms.ComboBox
    Friend WithEvents btnSubmitItem As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbPrinter3 As System.Windows.Forms.ComboBox
End Class
