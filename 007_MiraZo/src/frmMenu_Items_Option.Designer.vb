<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu_Items_Option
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
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ImgDialog = New System.Windows.Forms.OpenFileDialog()
        Me.pnlOptions = New System.Windows.Forms.GroupBox()
        Me.txtPrintPriority = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlMultiples = New System.Windows.Forms.GroupBox()
        Me.chkMultipe10 = New System.Windows.Forms.CheckBox()
        Me.chkMultipe9 = New System.Windows.Forms.CheckBox()
        Me.chkMultipe8 = New System.Windows.Forms.CheckBox()
        Me.chkMultipe7 = New System.Windows.Forms.CheckBox()
        Me.chkMultipe6 = New System.Windows.Forms.CheckBox()
        Me.chkMultipe5 = New System.Windows.Forms.CheckBox()
        Me.chkMultipe4 = New System.Windows.Forms.CheckBox()
        Me.chkMultipe3 = New System.Windows.Forms.CheckBox()
        Me.chkMultipe2 = New System.Windows.Forms.CheckBox()
        Me.chkMultipe1 = New System.Windows.Forms.CheckBox()
        Me.btnAutoFill = New System.Windows.Forms.Button()
        Me.pnlPrices = New System.Windows.Forms.Panel()
        Me.chkMod12 = New System.Windows.Forms.CheckBox()
        Me.chkMod11 = New System.Windows.Forms.CheckBox()
        Me.chkMod10 = New System.Windows.Forms.CheckBox()
        Me.chkMod6 = New System.Windows.Forms.CheckBox()
        Me.chkMod5 = New System.Windows.Forms.CheckBox()
        Me.chkMod4 = New System.Windows.Forms.CheckBox()
        Me.txtMod12 = New System.Windows.Forms.TextBox()
        Me.txtMod11 = New System.Windows.Forms.TextBox()
        Me.txtMod10 = New System.Windows.Forms.TextBox()
        Me.txtMod6 = New System.Windows.Forms.TextBox()
        Me.txtMod5 = New System.Windows.Forms.TextBox()
        Me.txtMod4 = New System.Windows.Forms.TextBox()
        Me.chkMod9 = New System.Windows.Forms.CheckBox()
        Me.chkMod8 = New System.Windows.Forms.CheckBox()
        Me.chkMod7 = New System.Windows.Forms.CheckBox()
        Me.chkMod3 = New System.Windows.Forms.CheckBox()
        Me.chkMod2 = New System.Windows.Forms.CheckBox()
        Me.chkMod1 = New System.Windows.Forms.CheckBox()
        Me.txtMod9 = New System.Windows.Forms.TextBox()
        Me.txtMod8 = New System.Windows.Forms.TextBox()
        Me.txtMod7 = New System.Windows.Forms.TextBox()
        Me.txtMod3 = New System.Windows.Forms.TextBox()
        Me.txtMod2 = New System.Windows.Forms.TextBox()
        Me.txtMod1 = New System.Windows.Forms.TextBox()
        Me.txtPrice = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtOptionName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.pnlOptions.SuspendLayout
        Me.pnlMultiples.SuspendLayout
        Me.pnlPrices.SuspendLayout
        Me.SuspendLayout
        '
        'Timer1
        '
        Me.Timer1.Enabled = true
        '
        'ImgDialog
        '
        Me.ImgDialog.FileName = "OpenFileDialog1"
        '
        'pnlOptions
        '
        Me.pnlOptions.Controls.Add(Me.txtPrintPriority)
        Me.pnlOptions.Controls.Add(Me.Label1)
        Me.pnlOptions.Controls.Add(Me.pnlMultiples)
        Me.pnlOptions.Controls.Add(Me.btnAutoFill)
        Me.pnlOptions.Controls.Add(Me.pnlPrices)
        Me.pnlOptions.Controls.Add(Me.txtPrice)
        Me.pnlOptions.Controls.Add(Me.Label3)
        Me.pnlOptions.Controls.Add(Me.txtOptionName)
        Me.pnlOptions.Controls.Add(Me.Label2)
        Me.pnlOptions.Location = New System.Drawing.Point(257, 187)
        Me.pnlOptions.Name = "pnlOptions"
        Me.pnlOptions.Size = New System.Drawing.Size(510, 312)
        Me.pnlOptions.TabIndex = 46
        Me.pnlOptions.TabStop = false
        Me.pnlOptions.Text = "Menu Option"
        '
        'txtPrintPriority
        '
        Me.txtPrintPriority.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtPrintPriority.Location = New System.Drawing.Point(400, 263)
        Me.txtPrintPriority.Name = "txtPrintPriority"
        Me.txtPrintPriority.Size = New System.Drawing.Size(100, 22)
        Me.txtPrintPriority.TabIndex = 49
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.Location = New System.Drawing.Point(285, 266)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 16)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Print Priority:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlMultiples
        '
        Me.pnlMultiples.Controls.Add(Me.chkMultipe10)
        Me.pnlMultiples.Controls.Add(Me.chkMultipe9)
        Me.pnlMultiples.Controls.Add(Me.chkMultipe8)
        Me.pnlMultiples.Controls.Add(Me.chkMultipe7)
        Me.pnlMultiples.Controls.Add(Me.chkMultipe6)
        Me.pnlMultiples.Controls.Add(Me.chkMultipe5)
        Me.pnlMultiples.Controls.Add(Me.chkMultipe4)
        Me.pnlMultiples.Controls.Add(Me.chkMultipe3)
        Me.pnlMultiples.Controls.Add(Me.chkMultipe2)
        Me.pnlMultiples.Controls.Add(Me.chkMultipe1)
        Me.pnlMultiples.Location = New System.Drawing.Point(6, 242)
        Me.pnlMultiples.Name = "pnlMultiples"
        Me.pnlMultiples.Size = New System.Drawing.Size(265, 68)
        Me.pnlMultiples.TabIndex = 47
        Me.pnlMultiples.TabStop = false
        Me.pnlMultiples.Text = "Multiples"
        '
        'chkMultipe10
        '
        Me.chkMultipe10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkMultipe10.Location = New System.Drawing.Point(214, 38)
        Me.chkMultipe10.Name = "chkMultipe10"
        Me.chkMultipe10.Size = New System.Drawing.Size(46, 24)
        Me.chkMultipe10.TabIndex = 67
        Me.chkMultipe10.Text = "10"
        Me.chkMultipe10.UseVisualStyleBackColor = true
        '
        'chkMultipe9
        '
        Me.chkMultipe9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkMultipe9.Location = New System.Drawing.Point(162, 38)
        Me.chkMultipe9.Name = "chkMultipe9"
        Me.chkMultipe9.Size = New System.Drawing.Size(46, 24)
        Me.chkMultipe9.TabIndex = 66
        Me.chkMultipe9.Text = "9"
        Me.chkMultipe9.UseVisualStyleBackColor = true
        '
        'chkMultipe8
        '
        Me.chkMultipe8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkMultipe8.Location = New System.Drawing.Point(110, 38)
        Me.chkMultipe8.Name = "chkMultipe8"
        Me.chkMultipe8.Size = New System.Drawing.Size(46, 24)
        Me.chkMultipe8.TabIndex = 65
        Me.chkMultipe8.Text = "8"
        Me.chkMultipe8.UseVisualStyleBackColor = true
        '
        'chkMultipe7
        '
        Me.chkMultipe7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkMultipe7.Location = New System.Drawing.Point(58, 38)
        Me.chkMultipe7.Name = "chkMultipe7"
        Me.chkMultipe7.Size = New System.Drawing.Size(46, 24)
        Me.chkMultipe7.TabIndex = 64
        Me.chkMultipe7.Text = "7"
        Me.chkMultipe7.UseVisualStyleBackColor = true
        '
        'chkMultipe6
        '
        Me.chkMultipe6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkMultipe6.Location = New System.Drawing.Point(6, 38)
        Me.chkMultipe6.Name = "chkMultipe6"
        Me.chkMultipe6.Size = New System.Drawing.Size(46, 24)
        Me.chkMultipe6.TabIndex = 63
        Me.chkMultipe6.Text = "6"
        Me.chkMultipe6.UseVisualStyleBackColor = true
        '
        'chkMultipe5
        '
        Me.chkMultipe5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkMultipe5.Location = New System.Drawing.Point(214, 19)
        Me.chkMultipe5.Name = "chkMultipe5"
        Me.chkMultipe5.Size = New System.Drawing.Size(46, 24)
        Me.chkMultipe5.TabIndex = 62
        Me.chkMultipe5.Text = "5"
        Me.chkMultipe5.UseVisualStyleBackColor = true
        '
        'chkMultipe4
        '
        Me.chkMultipe4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkMultipe4.Location = New System.Drawing.Point(162, 19)
        Me.chkMultipe4.Name = "chkMultipe4"
        Me.chkMultipe4.Size = New System.Drawing.Size(46, 24)
        Me.chkMultipe4.TabIndex = 61
        Me.chkMultipe4.Text = "4"
        Me.chkMultipe4.UseVisualStyleBackColor = true
        '
        'chkMultipe3
        '
        Me.chkMultipe3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkMultipe3.Location = New System.Drawing.Point(110, 19)
        Me.chkMultipe3.Name = "chkMultipe3"
        Me.chkMultipe3.Size = New System.Drawing.Size(46, 24)
        Me.chkMultipe3.TabIndex = 60
        Me.chkMultipe3.Text = "3"
        Me.chkMultipe3.UseVisualStyleBackColor = true
        '
        'chkMultipe2
        '
        Me.chkMultipe2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkMultipe2.Location = New System.Drawing.Point(58, 19)
        Me.chkMultipe2.Name = "chkMultipe2"
        Me.chkMultipe2.Size = New System.Drawing.Size(46, 24)
        Me.chkMultipe2.TabIndex = 59
        Me.chkMultipe2.Text = "2"
        Me.chkMultipe2.UseVisualStyleBackColor = true
        '
        'chkMultipe1
        '
        Me.chkMultipe1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkMultipe1.Location = New System.Drawing.Point(6, 19)
        Me.chkMultipe1.Name = "chkMultipe1"
        Me.chkMultipe1.Size = New System.Drawing.Size(46, 24)
        Me.chkMultipe1.TabIndex = 58
        Me.chkMultipe1.Text = "1"
        Me.chkMultipe1.UseVisualStyleBackColor = true
        '
        'btnAutoFill
        '
        Me.btnAutoFill.Location = New System.Drawing.Point(397, 49)
        Me.btnAutoFill.Name = "btnAutoFill"
        Me.btnAutoFill.Size = New System.Drawing.Size(106, 23)
        Me.btnAutoFill.TabIndex = 45
        Me.btnAutoFill.Text = "AutoFill Prices"
        Me.btnAutoFill.UseVisualStyleBackColor = true
        '
        'pnlPrices
        '
        Me.pnlPrices.Controls.Add(Me.chkMod12)
        Me.pnlPrices.Controls.Add(Me.chkMod11)
        Me.pnlPrices.Controls.Add(Me.chkMod10)
        Me.pnlPrices.Controls.Add(Me.chkMod6)
        Me.pnlPrices.Controls.Add(Me.chkMod5)
        Me.pnlPrices.Controls.Add(Me.chkMod4)
        Me.pnlPrices.Controls.Add(Me.txtMod12)
        Me.pnlPrices.Controls.Add(Me.txtMod11)
        Me.pnlPrices.Controls.Add(Me.txtMod10)
        Me.pnlPrices.Controls.Add(Me.txtMod6)
        Me.pnlPrices.Controls.Add(Me.txtMod5)
        Me.pnlPrices.Controls.Add(Me.txtMod4)
        Me.pnlPrices.Controls.Add(Me.chkMod9)
        Me.pnlPrices.Controls.Add(Me.chkMod8)
        Me.pnlPrices.Controls.Add(Me.chkMod7)
        Me.pnlPrices.Controls.Add(Me.chkMod3)
        Me.pnlPrices.Controls.Add(Me.chkMod2)
        Me.pnlPrices.Controls.Add(Me.chkMod1)
        Me.pnlPrices.Controls.Add(Me.txtMod9)
        Me.pnlPrices.Controls.Add(Me.txtMod8)
        Me.pnlPrices.Controls.Add(Me.txtMod7)
        Me.pnlPrices.Controls.Add(Me.txtMod3)
        Me.pnlPrices.Controls.Add(Me.txtMod2)
        Me.pnlPrices.Controls.Add(Me.txtMod1)
        Me.pnlPrices.Location = New System.Drawing.Point(6, 73)
        Me.pnlPrices.Name = "pnlPrices"
        Me.pnlPrices.Size = New System.Drawing.Size(497, 162)
        Me.pnlPrices.TabIndex = 44
        '
        'chkMod12
        '
        Me.chkMod12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkMod12.Location = New System.Drawing.Point(258, 139)
        Me.chkMod12.Name = "chkMod12"
        Me.chkMod12.Size = New System.Drawing.Size(130, 24)
        Me.chkMod12.TabIndex = 74
        Me.chkMod12.Text = "CheckBox4"
        Me.chkMod12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMod12.UseVisualStyleBackColor = true
        '
        'chkMod11
        '
        Me.chkMod11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkMod11.Location = New System.Drawing.Point(258, 112)
        Me.chkMod11.Name = "chkMod11"
        Me.chkMod11.Size = New System.Drawing.Size(130, 24)
        Me.chkMod11.TabIndex = 73
        Me.chkMod11.Text = "CheckBox5"
        Me.chkMod11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMod11.UseVisualStyleBackColor = true
        '
        'chkMod10
        '
        Me.chkMod10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkMod10.Location = New System.Drawing.Point(258, 84)
        Me.chkMod10.Name = "chkMod10"
        Me.chkMod10.Size = New System.Drawing.Size(130, 24)
        Me.chkMod10.TabIndex = 72
        Me.chkMod10.Text = "CheckBox6"
        Me.chkMod10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMod10.UseVisualStyleBackColor = true
        '
        'chkMod6
        '
        Me.chkMod6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkMod6.Location = New System.Drawing.Point(6, 139)
        Me.chkMod6.Name = "chkMod6"
        Me.chkMod6.Size = New System.Drawing.Size(130, 24)
        Me.chkMod6.TabIndex = 71
        Me.chkMod6.Text = "CheckBox3"
        Me.chkMod6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMod6.UseVisualStyleBackColor = true
        '
        'chkMod5
        '
        Me.chkMod5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkMod5.Location = New System.Drawing.Point(6, 112)
        Me.chkMod5.Name = "chkMod5"
        Me.chkMod5.Size = New System.Drawing.Size(130, 24)
        Me.chkMod5.TabIndex = 70
        Me.chkMod5.Text = "CheckBox2"
        Me.chkMod5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMod5.UseVisualStyleBackColor = true
        '
        'chkMod4
        '
        Me.chkMod4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkMod4.Location = New System.Drawing.Point(6, 84)
        Me.chkMod4.Name = "chkMod4"
        Me.chkMod4.Size = New System.Drawing.Size(130, 24)
        Me.chkMod4.TabIndex = 69
        Me.chkMod4.Text = "CheckBox1"
        Me.chkMod4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMod4.UseVisualStyleBackColor = true
        '
        'txtMod12
        '
        Me.txtMod12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMod12.Location = New System.Drawing.Point(394, 139)
        Me.txtMod12.Name = "txtMod12"
        Me.txtMod12.Size = New System.Drawing.Size(100, 22)
        Me.txtMod12.TabIndex = 68
        '
        'txtMod11
        '
        Me.txtMod11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMod11.Location = New System.Drawing.Point(394, 112)
        Me.txtMod11.Name = "txtMod11"
        Me.txtMod11.Size = New System.Drawing.Size(100, 22)
        Me.txtMod11.TabIndex = 67
        '
        'txtMod10
        '
        Me.txtMod10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMod10.Location = New System.Drawing.Point(394, 84)
        Me.txtMod10.Name = "txtMod10"
        Me.txtMod10.Size = New System.Drawing.Size(100, 22)
        Me.txtMod10.TabIndex = 66
        '
        'txtMod6
        '
        Me.txtMod6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMod6.Location = New System.Drawing.Point(140, 139)
        Me.txtMod6.Name = "txtMod6"
        Me.txtMod6.Size = New System.Drawing.Size(100, 22)
        Me.txtMod6.TabIndex = 65
        '
        'txtMod5
        '
        Me.txtMod5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMod5.Location = New System.Drawing.Point(140, 112)
        Me.txtMod5.Name = "txtMod5"
        Me.txtMod5.Size = New System.Drawing.Size(100, 22)
        Me.txtMod5.TabIndex = 64
        '
        'txtMod4
        '
        Me.txtMod4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMod4.Location = New System.Drawing.Point(140, 84)
        Me.txtMod4.Name = "txtMod4"
        Me.txtMod4.Size = New System.Drawing.Size(100, 22)
        Me.txtMod4.TabIndex = 63
        '
        'chkMod9
        '
        Me.chkMod9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkMod9.Location = New System.Drawing.Point(258, 56)
        Me.chkMod9.Name = "chkMod9"
        Me.chkMod9.Size = New System.Drawing.Size(130, 24)
        Me.chkMod9.TabIndex = 62
        Me.chkMod9.Text = "CheckBox4"
        Me.chkMod9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMod9.UseVisualStyleBackColor = true
        '
        'chkMod8
        '
        Me.chkMod8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkMod8.Location = New System.Drawing.Point(258, 29)
        Me.chkMod8.Name = "chkMod8"
        Me.chkMod8.Size = New System.Drawing.Size(130, 24)
        Me.chkMod8.TabIndex = 61
        Me.chkMod8.Text = "CheckBox5"
        Me.chkMod8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMod8.UseVisualStyleBackColor = true
        '
        'chkMod7
        '
        Me.chkMod7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkMod7.Location = New System.Drawing.Point(258, 1)
        Me.chkMod7.Name = "chkMod7"
        Me.chkMod7.Size = New System.Drawing.Size(130, 24)
        Me.chkMod7.TabIndex = 60
        Me.chkMod7.Text = "CheckBox6"
        Me.chkMod7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMod7.UseVisualStyleBackColor = true
        '
        'chkMod3
        '
        Me.chkMod3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkMod3.Location = New System.Drawing.Point(6, 56)
        Me.chkMod3.Name = "chkMod3"
        Me.chkMod3.Size = New System.Drawing.Size(130, 24)
        Me.chkMod3.TabIndex = 59
        Me.chkMod3.Text = "CheckBox3"
        Me.chkMod3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMod3.UseVisualStyleBackColor = true
        '
        'chkMod2
        '
        Me.chkMod2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkMod2.Location = New System.Drawing.Point(6, 29)
        Me.chkMod2.Name = "chkMod2"
        Me.chkMod2.Size = New System.Drawing.Size(130, 24)
        Me.chkMod2.TabIndex = 58
        Me.chkMod2.Text = "CheckBox2"
        Me.chkMod2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMod2.UseVisualStyleBackColor = true
        '
        'chkMod1
        '
        Me.chkMod1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkMod1.Location = New System.Drawing.Point(6, 1)
        Me.chkMod1.Name = "chkMod1"
        Me.chkMod1.Size = New System.Drawing.Size(130, 24)
        Me.chkMod1.TabIndex = 57
        Me.chkMod1.Text = "CheckBox1"
        Me.chkMod1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMod1.UseVisualStyleBackColor = true
        '
        'txtMod9
        '
        Me.txtMod9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMod9.Location = New System.Drawing.Point(394, 56)
        Me.txtMod9.Name = "txtMod9"
        Me.txtMod9.Size = New System.Drawing.Size(100, 22)
        Me.txtMod9.TabIndex = 56
        '
        'txtMod8
        '
        Me.txtMod8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMod8.Location = New System.Drawing.Point(394, 29)
        Me.txtMod8.Name = "txtMod8"
        Me.txtMod8.Size = New System.Drawing.Size(100, 22)
        Me.txtMod8.TabIndex = 54
        '
        'txtMod7
        '
        Me.txtMod7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMod7.Location = New System.Drawing.Point(394, 1)
        Me.txtMod7.Name = "txtMod7"
        Me.txtMod7.Size = New System.Drawing.Size(100, 22)
        Me.txtMod7.TabIndex = 52
        '
        'txtMod3
        '
        Me.txtMod3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMod3.Location = New System.Drawing.Point(140, 56)
        Me.txtMod3.Name = "txtMod3"
        Me.txtMod3.Size = New System.Drawing.Size(100, 22)
        Me.txtMod3.TabIndex = 50
        '
        'txtMod2
        '
        Me.txtMod2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMod2.Location = New System.Drawing.Point(140, 29)
        Me.txtMod2.Name = "txtMod2"
        Me.txtMod2.Size = New System.Drawing.Size(100, 22)
        Me.txtMod2.TabIndex = 48
        '
        'txtMod1
        '
        Me.txtMod1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMod1.Location = New System.Drawing.Point(140, 1)
        Me.txtMod1.Name = "txtMod1"
        Me.txtMod1.Size = New System.Drawing.Size(100, 22)
        Me.txtMod1.TabIndex = 46
        '
        'txtPrice
        '
        Me.txtPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtPrice.Location = New System.Drawing.Point(134, 47)
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(100, 22)
        Me.txtPrice.TabIndex = 40
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.Location = New System.Drawing.Point(19, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 16)
        Me.Label3.TabIndex = 39
        Me.Label3.Text = "Option Price:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtOptionName
        '
        Me.txtOptionName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtOptionName.Location = New System.Drawing.Point(134, 19)
        Me.txtOptionName.Name = "txtOptionName"
        Me.txtOptionName.Size = New System.Drawing.Size(277, 22)
        Me.txtOptionName.TabIndex = 38
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.Location = New System.Drawing.Point(19, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 16)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Option Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.BackgroundImage = My.Resources.Resources.menu_brown
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatAppearance.BorderSize = 0
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnDelete.Location = New System.Drawing.Point(454, 675)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(115, 90)
        Me.btnDelete.TabIndex = 20
        Me.btnDelete.Tag = "btnColorGray"
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = false
        Me.btnDelete.Visible = false
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.menu_green
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button1.Location = New System.Drawing.Point(906, 675)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(115, 90)
        Me.Button1.TabIndex = 19
        Me.Button1.Tag = "btnColorGreen"
        Me.Button1.Text = "Save"
        Me.Button1.UseVisualStyleBackColor = false
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.menu_red
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button2.Location = New System.Drawing.Point(3, 675)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(115, 90)
        Me.Button2.TabIndex = 18
        Me.Button2.Tag = "btnColorRed"
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = false
        '
        'frmMenu_Items_Option
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.pnlOptions)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmMenu_Items_Option"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Menu Item"
        Me.TopMost = true
        Me.pnlOptions.ResumeLayout(false)
        Me.pnlOptions.PerformLayout
        Me.pnlMultiples.ResumeLayout(false)
        Me.pnlPrices.ResumeLayout(false)
        Me.pnlPrices.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ImgDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents pnlOptions As System.Windows.Forms.GroupBox
    Friend WithEvents btnAutoFill As System.Windows.Forms.Button
    Friend WithEvents pnlPrices As System.Windows.Forms.Panel
    Friend WithEvents chkMod12 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMod11 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMod10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMod6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMod5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMod4 As System.Windows.Forms.CheckBox
    Friend WithEvents txtMod12 As System.Windows.Forms.TextBox
    Friend WithEvents txtMod11 As System.Windows.Forms.TextBox
    Friend WithEvents txtMod10 As System.Windows.Forms.TextBox
    Friend WithEvents txtMod6 As System.Windows.Forms.TextBox
    Friend WithEvents txtMod5 As System.Windows.Forms.TextBox
    Friend WithEvents txtMod4 As System.Windows.Forms.TextBox
    Friend WithEvents chkMod9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMod8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMod7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMod3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMod2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMod1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtMod9 As System.Windows.Forms.TextBox
    Friend WithEvents txtMod8 As System.Windows.Forms.TextBox
    Friend WithEvents txtMod7 As System.Windows.Forms.TextBox
    Friend WithEvents txtMod3 As System.Windows.Forms.TextBox
    Friend WithEvents txtMod2 As System.Windows.Forms.TextBox
    Friend WithEvents txtMod1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtOptionName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlMultiples As System.Windows.Forms.GroupBox
    Friend WithEvents chkMultipe10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMultipe9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMultipe8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMultipe7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMultipe6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMultipe5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMultipe4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMultipe3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMultipe2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMultipe1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtPrintPriority As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
