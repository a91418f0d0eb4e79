<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTillBankMgr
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlTill1 = New System.Windows.Forms.Panel()
        Me.btnPrint1 = New System.Windows.Forms.Button()
        Me.lbxUsers = New System.Windows.Forms.ListBox()
        Me.btnTill1 = New System.Windows.Forms.Button()
        Me.btnRemove1 = New System.Windows.Forms.Button()
        Me.btnAdd1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlTill2 = New System.Windows.Forms.Panel()
        Me.btnPrint2 = New System.Windows.Forms.Button()
        Me.lbxUsers2 = New System.Windows.Forms.ListBox()
        Me.btnTill2 = New System.Windows.Forms.Button()
        Me.btnRemove2 = New System.Windows.Forms.Button()
        Me.btnAdd2 = New System.Windows.Forms.Button()
        Me.dgvBanks = New System.Windows.Forms.DataGridView()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.pnlTill1.SuspendLayout()
        Me.pnlTill2.SuspendLayout()
        CType(Me.dgvBanks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Location = New System.Drawing.Point(101, 54)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(318, 253)
        Me.Panel1.TabIndex = 61
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(312, 253)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "No Till Available"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTill1
        '
        Me.pnlTill1.BackColor = System.Drawing.Color.Transparent
        Me.pnlTill1.Controls.Add(Me.btnPrint1)
        Me.pnlTill1.Controls.Add(Me.lbxUsers)
        Me.pnlTill1.Controls.Add(Me.btnTill1)
        Me.pnlTill1.Controls.Add(Me.btnRemove1)
        Me.pnlTill1.Controls.Add(Me.btnAdd1)
        Me.pnlTill1.Location = New System.Drawing.Point(101, 54)
        Me.pnlTill1.Name = "pnlTill1"
        Me.pnlTill1.Size = New System.Drawing.Size(318, 253)
        Me.pnlTill1.TabIndex = 0
        '
        'btnPrint1
        '
        Me.btnPrint1.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint1.BackgroundImage = My.Resources.Resources.menu_brown
        Me.btnPrint1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint1.FlatAppearance.BorderSize = 0
        Me.btnPrint1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint1.Location = New System.Drawing.Point(3, 3)
        Me.btnPrint1.Name = "btnPrint1"
        Me.btnPrint1.Size = New System.Drawing.Size(100, 75)
        Me.btnPrint1.TabIndex = 31
        Me.btnPrint1.Tag = "btnColorGray"
        Me.btnPrint1.Text = "Print Till Report"
        Me.btnPrint1.UseVisualStyleBackColor = False
        '
        'lbxUsers
        '
        Me.lbxUsers.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbxUsers.FormattingEnabled = True
        Me.lbxUsers.ItemHeight = 20
        Me.lbxUsers.Location = New System.Drawing.Point(3, 84)
        Me.lbxUsers.Name = "lbxUsers"
        Me.lbxUsers.Size = New System.Drawing.Size(206, 164)
        Me.lbxUsers.TabIndex = 30
        '
        'btnTill1
        '
        Me.btnTill1.BackColor = System.Drawing.Color.Transparent
        Me.btnTill1.BackgroundImage = My.Resources.Resources.menu_green
        Me.btnTill1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTill1.FlatAppearance.BorderSize = 0
        Me.btnTill1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTill1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTill1.Location = New System.Drawing.Point(215, 3)
        Me.btnTill1.Name = "btnTill1"
        Me.btnTill1.Size = New System.Drawing.Size(100, 75)
        Me.btnTill1.TabIndex = 29
        Me.btnTill1.Tag = "btnColorGreen"
        Me.btnTill1.Text = "Open Till"
        Me.btnTill1.UseVisualStyleBackColor = False
        '
        'btnRemove1
        '
        Me.btnRemove1.BackColor = System.Drawing.Color.Transparent
        Me.btnRemove1.BackgroundImage = My.Resources.Resources.menu_red
        Me.btnRemove1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRemove1.FlatAppearance.BorderSize = 0
        Me.btnRemove1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemove1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemove1.Location = New System.Drawing.Point(215, 165)
        Me.btnRemove1.Name = "btnRemove1"
        Me.btnRemove1.Size = New System.Drawing.Size(100, 75)
        Me.btnRemove1.TabIndex = 28
        Me.btnRemove1.Tag = "btnColorRed"
        Me.btnRemove1.Text = "Remove Cashier"
        Me.btnRemove1.UseVisualStyleBackColor = False
        '
        'btnAdd1
        '
        Me.btnAdd1.BackColor = System.Drawing.Color.Transparent
        Me.btnAdd1.BackgroundImage = My.Resources.Resources.menu_orange
        Me.btnAdd1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAdd1.FlatAppearance.BorderSize = 0
        Me.btnAdd1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd1.Location = New System.Drawing.Point(215, 84)
        Me.btnAdd1.Name = "btnAdd1"
        Me.btnAdd1.Size = New System.Drawing.Size(100, 75)
        Me.btnAdd1.TabIndex = 27
        Me.btnAdd1.Tag = "btnColorOrange"
        Me.btnAdd1.Text = "Add Cashier"
        Me.btnAdd1.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(100, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(318, 33)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Drawer #1"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(582, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(318, 33)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Drawer #2"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTill2
        '
        Me.pnlTill2.BackColor = System.Drawing.Color.Transparent
        Me.pnlTill2.Controls.Add(Me.btnPrint2)
        Me.pnlTill2.Controls.Add(Me.lbxUsers2)
        Me.pnlTill2.Controls.Add(Me.btnRemove2)
        Me.pnlTill2.Controls.Add(Me.btnAdd2)
        Me.pnlTill2.Controls.Add(Me.btnTill2)
        Me.pnlTill2.Location = New System.Drawing.Point(588, 54)
        Me.pnlTill2.Name = "pnlTill2"
        Me.pnlTill2.Size = New System.Drawing.Size(318, 253)
        Me.pnlTill2.TabIndex = 24
        '
        'btnPrint2
        '
        Me.btnPrint2.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint2.BackgroundImage = My.Resources.Resources.menu_brown
        Me.btnPrint2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint2.FlatAppearance.BorderSize = 0
        Me.btnPrint2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint2.Location = New System.Drawing.Point(3, 3)
        Me.btnPrint2.Name = "btnPrint2"
        Me.btnPrint2.Size = New System.Drawing.Size(100, 75)
        Me.btnPrint2.TabIndex = 31
        Me.btnPrint2.Tag = "btnColorGray"
        Me.btnPrint2.Text = "Print Till Report"
        Me.btnPrint2.UseVisualStyleBackColor = False
        '
        'lbxUsers2
        '
        Me.lbxUsers2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbxUsers2.FormattingEnabled = True
        Me.lbxUsers2.ItemHeight = 20
        Me.lbxUsers2.Location = New System.Drawing.Point(3, 84)
        Me.lbxUsers2.Name = "lbxUsers2"
        Me.lbxUsers2.Size = New System.Drawing.Size(206, 164)
        Me.lbxUsers2.TabIndex = 30
        '
        'btnTill2
        '
        Me.btnTill2.BackColor = System.Drawing.Color.Transparent
        Me.btnTill2.BackgroundImage = My.Resources.Resources.menu_green
        Me.btnTill2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTill2.FlatAppearance.BorderSize = 0
        Me.btnTill2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTill2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTill2.Location = New System.Drawing.Point(215, 3)
        Me.btnTill2.Name = "btnTill2"
        Me.btnTill2.Size = New System.Drawing.Size(100, 75)
        Me.btnTill2.TabIndex = 29
        Me.btnTill2.Tag = "btnColorGreen"
        Me.btnTill2.Text = "Open Till"
        Me.btnTill2.UseVisualStyleBackColor = False
        '
        'btnRemove2
        '
        Me.btnRemove2.BackColor = System.Drawing.Color.Transparent
        Me.btnRemove2.BackgroundImage = My.Resources.Resources.menu_red
        Me.btnRemove2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRemove2.FlatAppearance.BorderSize = 0
        Me.btnRemove2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemove2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemove2.Location = New System.Drawing.Point(215, 165)
        Me.btnRemove2.Name = "btnRemove2"
        Me.btnRemove2.Size = New System.Drawing.Size(100, 75)
        Me.btnRemove2.TabIndex = 28
        Me.btnRemove2.Tag = "btnColorRed"
        Me.btnRemove2.Text = "Remove Cashier"
        Me.btnRemove2.UseVisualStyleBackColor = False
        '
        'btnAdd2
        '
        Me.btnAdd2.BackColor = System.Drawing.Color.Transparent
        Me.btnAdd2.BackgroundImage = My.Resources.Resources.menu_orange
        Me.btnAdd2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAdd2.FlatAppearance.BorderSize = 0
        Me.btnAdd2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd2.Location = New System.Drawing.Point(215, 84)
        Me.btnAdd2.Name = "btnAdd2"
        Me.btnAdd2.Size = New System.Drawing.Size(100, 75)
        Me.btnAdd2.TabIndex = 27
        Me.btnAdd2.Tag = "btnColorOrange"
        Me.btnAdd2.Text = "Add Cashier"
        Me.btnAdd2.UseVisualStyleBackColor = False
        '
        'dgvBanks
        '
        Me.dgvBanks.AllowUserToAddRows = False
        Me.dgvBanks.AllowUserToDeleteRows = False
        Me.dgvBanks.AllowUserToResizeColumns = False
        Me.dgvBanks.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvBanks.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvBanks.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvBanks.BackgroundColor = System.Drawing.Color.White
        Me.dgvBanks.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBanks.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvBanks.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvBanks.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvBanks.EnableHeadersVisualStyles = False
        Me.dgvBanks.GridColor = System.Drawing.Color.Black
        Me.dgvBanks.Location = New System.Drawing.Point(12, 352)
        Me.dgvBanks.MultiSelect = False
        Me.dgvBanks.Name = "dgvBanks"
        Me.dgvBanks.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBanks.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvBanks.RowHeadersVisible = False
        Me.dgvBanks.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvBanks.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBanks.ShowCellErrors = False
        Me.dgvBanks.Size = New System.Drawing.Size(1000, 323)
        Me.dgvBanks.TabIndex = 55
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(906, 675)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(115, 90)
        Me.btnClose.TabIndex = 56
        Me.btnClose.Tag = "btnColorBlue"
        Me.btnClose.Text = "Close Bank"
        Me.btnClose.UseVisualStyleBackColor = False
        Me.btnClose.Visible = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.BackgroundImage = My.Resources.Resources.menu_brown
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatAppearance.BorderSize = 0
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(788, 675)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(115, 90)
        Me.btnPrint.TabIndex = 57
        Me.btnPrint.Tag = "btnColorGray"
        Me.btnPrint.Text = "Print Bank Report"
        Me.btnPrint.UseVisualStyleBackColor = False
        Me.btnPrint.Visible = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Transparent
        Me.Button10.BackgroundImage = My.Resources.Resources.menu_pink
        Me.Button10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(118, 675)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(115, 90)
        Me.Button10.TabIndex = 58
        Me.Button10.Tag = "btnColorPink"
        Me.Button10.Text = "View Closed"
        Me.Button10.UseVisualStyleBackColor = False
        Me.Button10.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(12, 316)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1000, 33)
        Me.Label2.TabIndex = 59
        Me.Label2.Text = "Personal Banks"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Location = New System.Drawing.Point(588, 54)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(318, 253)
        Me.Panel3.TabIndex = 60
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(312, 253)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "No Till Available"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.menu_dblue
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(3, 675)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(115, 90)
        Me.Button1.TabIndex = 62
        Me.Button1.Tag = "btnColorSapphire"
        Me.Button1.Text = "Done"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'frmTillBankMgr
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.dgvBanks)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pnlTill2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pnlTill1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmTillBankMgr"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmTillBankMgr"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Yellow
        Me.Panel1.ResumeLayout(False)
        Me.pnlTill1.ResumeLayout(False)
        Me.pnlTill2.ResumeLayout(False)
        CType(Me.dgvBanks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTill1 As System.Windows.Forms.Panel
    Friend WithEvents btnTill1 As System.Windows.Forms.Button
    Friend WithEvents btnRemove1 As System.Windows.Forms.Button
    Friend WithEvents btnAdd1 As System.Windows.Forms.Button
    Friend WithEvents lbxUsers As System.Windows.Forms.ListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnPrint1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlTill2 As System.Windows.Forms.Panel
    Friend WithEvents btnPrint2 As System.Windows.Forms.Button
    Friend WithEvents lbxUsers2 As System.Windows.Forms.ListBox
    Friend WithEvents btnTill2 As System.Windows.Forms.Button
    Friend WithEvents btnRemove2 As System.Windows.Forms.Button
    Friend WithEvents btnAdd2 As System.Windows.Forms.Button
    Friend WithEvents dgvBanks As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
