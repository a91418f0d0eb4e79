<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTablets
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTablets))
        Me.btnEnter = New System.Windows.Forms.Button()
        Me.txtInput = New System.Windows.Forms.TextBox()
        Me.dgvTablets = New System.Windows.Forms.DataGridView()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnBottom2 = New System.Windows.Forms.Button()
        Me.btnDown2 = New System.Windows.Forms.Button()
        Me.btnUp2 = New System.Windows.Forms.Button()
        Me.btnTop2 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        CType(Me.dgvTablets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnEnter
        '
        Me.btnEnter.Location = New System.Drawing.Point(837, 110)
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.Size = New System.Drawing.Size(75, 23)
        Me.btnEnter.TabIndex = 38
        Me.btnEnter.Text = "Button1"
        Me.btnEnter.UseVisualStyleBackColor = True
        '
        'txtInput
        '
        Me.txtInput.Location = New System.Drawing.Point(731, 113)
        Me.txtInput.Name = "txtInput"
        Me.txtInput.Size = New System.Drawing.Size(100, 20)
        Me.txtInput.TabIndex = 39
        '
        'dgvTablets
        '
        Me.dgvTablets.AllowUserToAddRows = False
        Me.dgvTablets.AllowUserToDeleteRows = False
        Me.dgvTablets.AllowUserToResizeColumns = False
        Me.dgvTablets.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Maroon
        Me.dgvTablets.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvTablets.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvTablets.BackgroundColor = System.Drawing.Color.White
        Me.dgvTablets.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTablets.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvTablets.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTablets.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvTablets.EnableHeadersVisualStyles = False
        Me.dgvTablets.GridColor = System.Drawing.Color.Black
        Me.dgvTablets.Location = New System.Drawing.Point(18, 64)
        Me.dgvTablets.MultiSelect = False
        Me.dgvTablets.Name = "dgvTablets"
        Me.dgvTablets.ReadOnly = True
        Me.dgvTablets.RowHeadersVisible = False
        Me.dgvTablets.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvTablets.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTablets.ShowCellErrors = False
        Me.dgvTablets.Size = New System.Drawing.Size(948, 611)
        Me.dgvTablets.TabIndex = 40
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(12, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(1000, 33)
        Me.Label13.TabIndex = 42
        Me.Label13.Text = "Tablet Connections"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnBottom2
        '
        Me.btnBottom2.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnBottom2.BackgroundImage = My.Resources.Resources.bottom_arrow
        Me.btnBottom2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBottom2.FlatAppearance.BorderSize = 0
        Me.btnBottom2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBottom2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBottom2.ForeColor = System.Drawing.Color.White
        Me.btnBottom2.Location = New System.Drawing.Point(972, 635)
        Me.btnBottom2.Name = "btnBottom2"
        Me.btnBottom2.Size = New System.Drawing.Size(40, 40)
        Me.btnBottom2.TabIndex = 45
        Me.btnBottom2.Tag = "btnBottom"
        Me.btnBottom2.UseVisualStyleBackColor = False
        '
        'btnDown2
        '
        Me.btnDown2.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnDown2.BackgroundImage = CType(resources.GetObject("btnDown2.BackgroundImage"), System.Drawing.Image)
        Me.btnDown2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDown2.FlatAppearance.BorderSize = 0
        Me.btnDown2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDown2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDown2.ForeColor = System.Drawing.Color.White
        Me.btnDown2.Location = New System.Drawing.Point(972, 589)
        Me.btnDown2.Name = "btnDown2"
        Me.btnDown2.Size = New System.Drawing.Size(40, 40)
        Me.btnDown2.TabIndex = 46
        Me.btnDown2.Tag = "btnDown"
        Me.btnDown2.UseVisualStyleBackColor = False
        '
        'btnUp2
        '
        Me.btnUp2.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnUp2.BackgroundImage = CType(resources.GetObject("btnUp2.BackgroundImage"), System.Drawing.Image)
        Me.btnUp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUp2.FlatAppearance.BorderSize = 0
        Me.btnUp2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUp2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUp2.ForeColor = System.Drawing.Color.White
        Me.btnUp2.Location = New System.Drawing.Point(972, 110)
        Me.btnUp2.Name = "btnUp2"
        Me.btnUp2.Size = New System.Drawing.Size(40, 40)
        Me.btnUp2.TabIndex = 43
        Me.btnUp2.Tag = "btnUp"
        Me.btnUp2.UseVisualStyleBackColor = False
        '
        'btnTop2
        '
        Me.btnTop2.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnTop2.BackgroundImage = My.Resources.Resources.top_arrow
        Me.btnTop2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTop2.FlatAppearance.BorderSize = 0
        Me.btnTop2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTop2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTop2.ForeColor = System.Drawing.Color.White
        Me.btnTop2.Location = New System.Drawing.Point(972, 64)
        Me.btnTop2.Name = "btnTop2"
        Me.btnTop2.Size = New System.Drawing.Size(40, 40)
        Me.btnTop2.TabIndex = 44
        Me.btnTop2.Tag = "btnTop"
        Me.btnTop2.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = My.Resources.Resources.menu_green
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(912, 681)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(100, 75)
        Me.Button5.TabIndex = 37
        Me.Button5.Tag = "btnColorGreen"
        Me.Button5.Text = "Done"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'frmTablets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Yellow
        Me.BackgroundImage = My.Resources.Resources.background_1024x768
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.btnBottom2)
        Me.Controls.Add(Me.btnDown2)
        Me.Controls.Add(Me.btnUp2)
        Me.Controls.Add(Me.btnTop2)
        Me.Controls.Add(Me.dgvTablets)
        Me.Controls.Add(Me.txtInput)
        Me.Controls.Add(Me.btnEnter)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Label13)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmTablets"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmScan"
        Me.TransparencyKey = System.Drawing.Color.Yellow
        CType(Me.dgvTablets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnEnter As System.Windows.Forms.Button
    Friend WithEvents txtInput As System.Windows.Forms.TextBox
    Friend WithEvents dgvTablets As System.Windows.Forms.DataGridView
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnBottom2 As System.Windows.Forms.Button
    Friend WithEvents btnDown2 As System.Windows.Forms.Button
    Friend WithEvents btnUp2 As System.Windows.Forms.Button
    Friend WithEvents btnTop2 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
End Class
