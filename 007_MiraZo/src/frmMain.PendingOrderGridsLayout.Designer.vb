Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle66 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle68 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle69 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle70 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle71 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle72 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle73 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle74 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle75 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle76 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle77 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle78 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle79 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle80 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle81 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle82 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle83 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.btnPrint1.Text = "PRNT"
        Me.btnPrint1.UseVisualStyleBackColor = False
        Me.btnSettle1.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnSettle1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSettle1.FlatAppearance.BorderSize = 0
        Me.btnSettle1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSettle1.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSettle1.ForeColor = System.Drawing.Color.White
        Me.btnSettle1.Location = New System.Drawing.Point(42, 0)
        Me.btnSettle1.Name = "btnSettle1"
        Me.btnSettle1.Size = New System.Drawing.Size(41, 41)
        Me.btnSettle1.TabIndex = 20
        Me.btnSettle1.Tag = "btnColorGreen"
        Me.btnSettle1.Text = "CASH"
        Me.btnSettle1.UseVisualStyleBackColor = False
        Me.btnTransfer1.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnTransfer1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTransfer1.FlatAppearance.BorderSize = 0
        Me.btnTransfer1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTransfer1.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTransfer1.ForeColor = System.Drawing.Color.White
        Me.btnTransfer1.Location = New System.Drawing.Point(84, 0)
        Me.btnTransfer1.Name = "btnTransfer1"
        Me.btnTransfer1.Size = New System.Drawing.Size(41, 41)
        Me.btnTransfer1.TabIndex = 17
        Me.btnTransfer1.Tag = "btnColorRed"
        Me.btnTransfer1.Text = "TRNS"
        Me.btnTransfer1.UseVisualStyleBackColor = False
        Me.btnGrat1.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnGrat1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGrat1.FlatAppearance.BorderSize = 0
        Me.btnGrat1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGrat1.Font = New System.Drawing.Font("Segoe UI Semibold", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGrat1.ForeColor = System.Drawing.Color.White
        Me.btnGrat1.Location = New System.Drawing.Point(126, 0)
        Me.btnGrat1.Name = "btnGrat1"
        Me.btnGrat1.Size = New System.Drawing.Size(41, 41)
        Me.btnGrat1.TabIndex = 18
        Me.btnGrat1.Tag = "btnColorGray"
        Me.btnGrat1.Text = "GRAT"
        Me.btnGrat1.UseVisualStyleBackColor = False
        Me.txtSplit.Location = New System.Drawing.Point(191, 587)
        Me.txtSplit.Name = "txtSplit"
        Me.txtSplit.Size = New System.Drawing.Size(100, 20)
        Me.txtSplit.TabIndex = 20
        Me.txtSplit.Visible = False
        Me.txtTicketSet.Location = New System.Drawing.Point(688, 593)
        Me.txtTicketSet.Name = "txtTicketSet"
        Me.txtTicketSet.Size = New System.Drawing.Size(51, 20)
        Me.txtTicketSet.TabIndex = 29
        Me.txtTicketSet.Visible = False
        Me.pnlBarTabs.AccessibleName = "pnlTips"
        Me.pnlBarTabs.Controls.Add(Me.btnPrintTab)
        Me.pnlBarTabs.Controls.Add(Me.btnAllTabs)
        Me.pnlBarTabs.Controls.Add(Me.Button154)
        Me.pnlBarTabs.Controls.Add(Me.Button155)
        Me.pnlBarTabs.Controls.Add(Me.btnRename)
        Me.pnlBarTabs.Controls.Add(Me.btnCombine)
        Me.pnlBarTabs.Controls.Add(Me.txtTransferTo)
        Me.pnlBarTabs.Controls.Add(Me.btnTransferTab)
        Me.pnlBarTabs.Controls.Add(Me.btnSplitTab)
        Me.pnlBarTabs.Controls.Add(Me.dgvTabs)
        Me.pnlBarTabs.Controls.Add(Me.Button188)
        Me.pnlBarTabs.Controls.Add(Me.Button189)
        Me.pnlBarTabs.Controls.Add(Me.Label86)
        Me.pnlBarTabs.Controls.Add(Me.btnEdit2)
        Me.pnlBarTabs.Location = New System.Drawing.Point(3, 96)
        Me.pnlBarTabs.Name = "pnlBarTabs"
        Me.pnlBarTabs.Size = New System.Drawing.Size(1018, 669)
        Me.pnlBarTabs.TabIndex = 43
        Me.pnlBarTabs.Visible = False
        Me.txtTransferTo.Location = New System.Drawing.Point(271, 575)
        Me.txtTransferTo.Name = "txtTransferTo"
        Me.txtTransferTo.Size = New System.Drawing.Size(100, 20)
        Me.txtTransferTo.TabIndex = 21
        Me.txtTransferTo.Visible = False
        Me.dgvTabs.AllowUserToAddRows = False
        Me.dgvTabs.AllowUserToDeleteRows = False
        Me.dgvTabs.AllowUserToResizeColumns = False
        Me.dgvTabs.AllowUserToResizeRows = False
        DataGridViewCellStyle41.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle41.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvTabs.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle41
        Me.dgvTabs.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvTabs.BackgroundColor = System.Drawing.Color.White
        Me.dgvTabs.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle42.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle42.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTabs.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle42
        Me.dgvTabs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle43.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle43.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle43.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTabs.DefaultCellStyle = DataGridViewCellStyle43
        Me.dgvTabs.EnableHeadersVisualStyles = False
        Me.dgvTabs.GridColor = System.Drawing.Color.Black
        Me.dgvTabs.Location = New System.Drawing.Point(0, 45)
        Me.dgvTabs.MultiSelect = False
        Me.dgvTabs.Name = "dgvTabs"
        Me.dgvTabs.ReadOnly = True
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle44.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle44.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle44.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle44.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle44.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTabs.RowHeadersDefaultCellStyle = DataGridViewCellStyle44
        Me.dgvTabs.RowHeadersVisible = False
        DataGridViewCellStyle45.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle45.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle45.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvTabs.RowsDefaultCellStyle = DataGridViewCellStyle45
        Me.dgvTabs.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvTabs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTabs.ShowCellErrors = False
        Me.dgvTabs.Size = New System.Drawing.Size(972, 531)
        Me.dgvTabs.TabIndex = 18
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label86.Location = New System.Drawing.Point(0, 0)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(1018, 45)
        Me.Label86.TabIndex = 12
        Me.Label86.Text = "Current Open Tabs"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.pnlDineIn.Controls.Add(Me.Button216)
        Me.pnlDineIn.Controls.Add(Me.Button217)
        Me.pnlDineIn.Controls.Add(Me.btnEditDine)
        Me.pnlDineIn.Controls.Add(Me.Label89)
        Me.pnlDineIn.Controls.Add(Me.btnCancelDine)
        Me.pnlDineIn.Controls.Add(Me.btnCheckDine)
        Me.pnlDineIn.Controls.Add(Me.dgvDineIn)
        Me.pnlDineIn.Location = New System.Drawing.Point(3, 96)
        Me.pnlDineIn.Name = "pnlDineIn"
        Me.pnlDineIn.Size = New System.Drawing.Size(1018, 669)
        Me.pnlDineIn.TabIndex = 44
        Me.pnlDineIn.Visible = False
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label89.Location = New System.Drawing.Point(0, 0)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(1018, 45)
        Me.Label89.TabIndex = 11
        Me.Label89.Text = "Pending Dine In Orders"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.dgvDineIn.AllowUserToAddRows = False
        Me.dgvDineIn.AllowUserToDeleteRows = False
        Me.dgvDineIn.AllowUserToResizeColumns = False
        Me.dgvDineIn.AllowUserToResizeRows = False
        DataGridViewCellStyle46.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle46.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle46.SelectionBackColor = System.Drawing.Color.Crimson
        DataGridViewCellStyle46.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvDineIn.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle46
        Me.dgvDineIn.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDineIn.BackgroundColor = System.Drawing.Color.White
        Me.dgvDineIn.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle47.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle47.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle47.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle47.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle47.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle47.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDineIn.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle47
        Me.dgvDineIn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDineIn.EnableHeadersVisualStyles = False
        Me.dgvDineIn.GridColor = System.Drawing.Color.Black
        Me.dgvDineIn.Location = New System.Drawing.Point(0, 45)
        Me.dgvDineIn.MultiSelect = False
        Me.dgvDineIn.Name = "dgvDineIn"
        Me.dgvDineIn.ReadOnly = True
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle48.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle48.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle48.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle48.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDineIn.RowHeadersDefaultCellStyle = DataGridViewCellStyle48
        Me.dgvDineIn.RowHeadersVisible = False
        DataGridViewCellStyle49.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle49.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle49.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvDineIn.RowsDefaultCellStyle = DataGridViewCellStyle49
        Me.dgvDineIn.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvDineIn.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDineIn.ShowCellErrors = False
        Me.dgvDineIn.Size = New System.Drawing.Size(972, 531)
        Me.dgvDineIn.TabIndex = 30
        Me.tmrSignOff.Enabled = True
        Me.tmrSignOff.Interval = 5000
        Me.Timer3.Interval = 1000
        Me.dgvTakeout.AllowUserToAddRows = False
        Me.dgvTakeout.AllowUserToDeleteRows = False
        Me.dgvTakeout.AllowUserToResizeColumns = False
        Me.dgvTakeout.AllowUserToResizeRows = False
        DataGridViewCellStyle50.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle50.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle50.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle50.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvTakeout.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle50
        Me.dgvTakeout.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvTakeout.BackgroundColor = System.Drawing.Color.White
        Me.dgvTakeout.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle51.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle51.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle51.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle51.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle51.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle51.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTakeout.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle51
        Me.dgvTakeout.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle52.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle52.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle52.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle52.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle52.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle52.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTakeout.DefaultCellStyle = DataGridViewCellStyle52
        Me.dgvTakeout.EnableHeadersVisualStyles = False
        Me.dgvTakeout.GridColor = System.Drawing.Color.Black
        Me.dgvTakeout.Location = New System.Drawing.Point(0, 45)
        Me.dgvTakeout.MultiSelect = False
        Me.dgvTakeout.Name = "dgvTakeout"
        Me.dgvTakeout.ReadOnly = True
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle53.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle53.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle53.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle53.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle53.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTakeout.RowHeadersDefaultCellStyle = DataGridViewCellStyle53
        Me.dgvTakeout.RowHeadersVisible = False
        DataGridViewCellStyle54.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle54.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle54.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvTakeout.RowsDefaultCellStyle = DataGridViewCellStyle54
        Me.dgvTakeout.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvTakeout.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTakeout.ShowCellErrors = False
        Me.dgvTakeout.Size = New System.Drawing.Size(972, 531)
        Me.dgvTakeout.TabIndex = 7
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(1018, 45)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Pending Takeout Orders"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.pnlTakeoutPending.Controls.Add(Me.btnPrintTakeout)
        Me.pnlTakeoutPending.Controls.Add(Me.Button204)
        Me.pnlTakeoutPending.Controls.Add(Me.Button215)
        Me.pnlTakeoutPending.Controls.Add(Me.btnEditTakeout)
        Me.pnlTakeoutPending.Controls.Add(Me.Label5)
        Me.pnlTakeoutPending.Controls.Add(Me.btnCancel)
        Me.pnlTakeoutPending.Controls.Add(Me.btnPayOut)
        Me.pnlTakeoutPending.Controls.Add(Me.dgvTakeout)
        Me.pnlTakeoutPending.Location = New System.Drawing.Point(3, 96)
        Me.pnlTakeoutPending.Name = "pnlTakeoutPending"
        Me.pnlTakeoutPending.Size = New System.Drawing.Size(1018, 669)
        Me.pnlTakeoutPending.TabIndex = 0
        Me.pnlTakeoutPending.Visible = False
        Me.pnlKitchen.Controls.Add(Me.btnKitchenCancel)
        Me.pnlKitchen.Controls.Add(Me.btnKitchenAll)
        Me.pnlKitchen.Controls.Add(Me.btnKitchenSend)
        Me.pnlKitchen.Controls.Add(Me.dgvKitchenOut)
        Me.pnlKitchen.Controls.Add(Me.dgvKitchen)
        Me.pnlKitchen.Controls.Add(Me.Label101)
        Me.pnlKitchen.Location = New System.Drawing.Point(3, 96)
        Me.pnlKitchen.Name = "pnlKitchen"
        Me.pnlKitchen.Size = New System.Drawing.Size(1018, 669)
        Me.pnlKitchen.TabIndex = 45
        Me.pnlKitchen.Visible = False
        Me.dgvKitchenOut.AllowUserToAddRows = False
        Me.dgvKitchenOut.AllowUserToDeleteRows = False
        Me.dgvKitchenOut.AllowUserToResizeColumns = False
        Me.dgvKitchenOut.AllowUserToResizeRows = False
        DataGridViewCellStyle55.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle55.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle55.SelectionForeColor = System.Drawing.Color.Maroon
        Me.dgvKitchenOut.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle55
        Me.dgvKitchenOut.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvKitchenOut.BackgroundColor = System.Drawing.Color.White
        Me.dgvKitchenOut.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle56.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle56.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle56.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle56.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle56.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle56.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvKitchenOut.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle56
        Me.dgvKitchenOut.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle57.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle57.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle57.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle57.SelectionForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle57.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvKitchenOut.DefaultCellStyle = DataGridViewCellStyle57
        Me.dgvKitchenOut.EnableHeadersVisualStyles = False
        Me.dgvKitchenOut.GridColor = System.Drawing.Color.Black
        Me.dgvKitchenOut.Location = New System.Drawing.Point(510, 45)
        Me.dgvKitchenOut.MultiSelect = False
        Me.dgvKitchenOut.Name = "dgvKitchenOut"
        Me.dgvKitchenOut.ReadOnly = True
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle58.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle58.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle58.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle58.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle58.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvKitchenOut.RowHeadersDefaultCellStyle = DataGridViewCellStyle58
        Me.dgvKitchenOut.RowHeadersVisible = False
        Me.dgvKitchenOut.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvKitchenOut.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvKitchenOut.ShowCellErrors = False
        Me.dgvKitchenOut.Size = New System.Drawing.Size(507, 531)
        Me.dgvKitchenOut.TabIndex = 32
        Me.dgvKitchen.AllowUserToAddRows = False
        Me.dgvKitchen.AllowUserToDeleteRows = False
        Me.dgvKitchen.AllowUserToResizeColumns = False
        Me.dgvKitchen.AllowUserToResizeRows = False
        DataGridViewCellStyle59.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle59.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle59.SelectionForeColor = System.Drawing.Color.Maroon
        Me.dgvKitchen.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle59
        Me.dgvKitchen.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvKitchen.BackgroundColor = System.Drawing.Color.White
        Me.dgvKitchen.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle60.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle60.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle60.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle60.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle60.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle60.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvKitchen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle60
        Me.dgvKitchen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle61.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle61.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle61.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle61.SelectionForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle61.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvKitchen.DefaultCellStyle = DataGridViewCellStyle61
        Me.dgvKitchen.EnableHeadersVisualStyles = False
        Me.dgvKitchen.GridColor = System.Drawing.Color.Black
        Me.dgvKitchen.Location = New System.Drawing.Point(0, 45)
        Me.dgvKitchen.MultiSelect = False
        Me.dgvKitchen.Name = "dgvKitchen"
        Me.dgvKitchen.ReadOnly = True
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle62.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle62.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle62.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle62.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle62.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvKitchen.RowHeadersDefaultCellStyle = DataGridViewCellStyle62
        Me.dgvKitchen.RowHeadersVisible = False
        Me.dgvKitchen.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvKitchen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvKitchen.ShowCellErrors = False
        Me.dgvKitchen.Size = New System.Drawing.Size(507, 531)
        Me.dgvKitchen.TabIndex = 31
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label101.Location = New System.Drawing.Point(0, 0)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(1018, 45)
        Me.Label101.TabIndex = 28
        Me.Label101.Text = "Send To Kitchen"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tmrChange.Interval = 3000
        Me.tmrOrderFunc.Interval = 5000
        Me.tmrTraining.Enabled = True
        Me.tmrTraining.Interval = 1000
        Me.pnlDelivery.Controls.Add(Me.btnOutDeliveryOrders)
        Me.pnlDelivery.Controls.Add(Me.btnPendingDeliveryOrders)
        Me.pnlDelivery.Controls.Add(Me.Label94)
        Me.pnlDelivery.Controls.Add(Me.pnlDeliveryOut)
        Me.pnlDelivery.Controls.Add(Me.pnlDeliveryPending)
        Me.pnlDelivery.Location = New System.Drawing.Point(3, 96)
        Me.pnlDelivery.Name = "pnlDelivery"
        Me.pnlDelivery.Size = New System.Drawing.Size(1018, 669)
        Me.pnlDelivery.TabIndex = 49
        Me.pnlDelivery.Visible = False
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label94.Location = New System.Drawing.Point(0, 0)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(1018, 93)
        Me.Label94.TabIndex = 9
        Me.Label94.Text = "Delivery Orders"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.pnlDeliveryOut.Controls.Add(Me.btnDeliveryDetails)
        Me.pnlDeliveryOut.Controls.Add(Me.btnPrintDelivery)
        Me.pnlDeliveryOut.Controls.Add(Me.btnReassign)
        Me.pnlDeliveryOut.Controls.Add(Me.Button65)
        Me.pnlDeliveryOut.Controls.Add(Me.Button66)
        Me.pnlDeliveryOut.Controls.Add(Me.btnFailed)
        Me.pnlDeliveryOut.Controls.Add(Me.btnComplete)
        Me.pnlDeliveryOut.Controls.Add(Me.dgvOut)
        Me.pnlDeliveryOut.Location = New System.Drawing.Point(0, 93)
        Me.pnlDeliveryOut.Name = "pnlDeliveryOut"
        Me.pnlDeliveryOut.Size = New System.Drawing.Size(1018, 576)
        Me.pnlDeliveryOut.TabIndex = 35
        Me.dgvOut.AllowUserToAddRows = False
        Me.dgvOut.AllowUserToDeleteRows = False
        Me.dgvOut.AllowUserToResizeColumns = False
        Me.dgvOut.AllowUserToResizeRows = False
        DataGridViewCellStyle63.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle63.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle63.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle63.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle63.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvOut.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle63
        Me.dgvOut.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvOut.BackgroundColor = System.Drawing.Color.White
        Me.dgvOut.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle64.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle64.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle64.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle64.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle64.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle64.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOut.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle64
        Me.dgvOut.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle65.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle65.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle65.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle65.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle65.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle65.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvOut.DefaultCellStyle = DataGridViewCellStyle65
        Me.dgvOut.EnableHeadersVisualStyles = False
        Me.dgvOut.GridColor = System.Drawing.Color.Black
        Me.dgvOut.Location = New System.Drawing.Point(0, 0)
        Me.dgvOut.MultiSelect = False
        Me.dgvOut.Name = "dgvOut"
        Me.dgvOut.ReadOnly = True
        DataGridViewCellStyle66.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle66.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle66.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle66.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle66.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle66.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOut.RowHeadersDefaultCellStyle = DataGridViewCellStyle66
        Me.dgvOut.RowHeadersVisible = False
        DataGridViewCellStyle67.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle67.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle67.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle67.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle67.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvOut.RowsDefaultCellStyle = DataGridViewCellStyle67
        Me.dgvOut.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvOut.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOut.ShowCellErrors = False
        Me.dgvOut.Size = New System.Drawing.Size(972, 483)
        Me.dgvOut.TabIndex = 17
        Me.pnlDeliveryPending.Controls.Add(Me.btnDeliveryOrderDetails)
        Me.pnlDeliveryPending.Controls.Add(Me.btnMapIt)
        Me.pnlDeliveryPending.Controls.Add(Me.Button62)
        Me.pnlDeliveryPending.Controls.Add(Me.Button63)
        Me.pnlDeliveryPending.Controls.Add(Me.dgvDelivery)
        Me.pnlDeliveryPending.Controls.Add(Me.btnDriverOut)
        Me.pnlDeliveryPending.Controls.Add(Me.btnEditDelivery)
        Me.pnlDeliveryPending.Controls.Add(Me.btnCancelDelivery)
        Me.pnlDeliveryPending.Controls.Add(Me.btnReprintDelivery)
        Me.pnlDeliveryPending.Location = New System.Drawing.Point(0, 93)
        Me.pnlDeliveryPending.Name = "pnlDeliveryPending"
        Me.pnlDeliveryPending.Size = New System.Drawing.Size(1018, 576)
        Me.pnlDeliveryPending.TabIndex = 34
        Me.dgvDelivery.AllowUserToAddRows = False
        Me.dgvDelivery.AllowUserToDeleteRows = False
        Me.dgvDelivery.AllowUserToResizeColumns = False
        Me.dgvDelivery.AllowUserToResizeRows = False
        DataGridViewCellStyle68.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle68.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle68.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle68.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle68.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvDelivery.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle68
        Me.dgvDelivery.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDelivery.BackgroundColor = System.Drawing.Color.White
        Me.dgvDelivery.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle69.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle69.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle69.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle69.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle69.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle69.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle69.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDelivery.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle69
        Me.dgvDelivery.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle70.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle70.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle70.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle70.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle70.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle70.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle70.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDelivery.DefaultCellStyle = DataGridViewCellStyle70
        Me.dgvDelivery.EnableHeadersVisualStyles = False
        Me.dgvDelivery.GridColor = System.Drawing.Color.Black
        Me.dgvDelivery.Location = New System.Drawing.Point(0, 0)
        Me.dgvDelivery.MultiSelect = False
        Me.dgvDelivery.Name = "dgvDelivery"
        Me.dgvDelivery.ReadOnly = True
        DataGridViewCellStyle71.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle71.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle71.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle71.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle71.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle71.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDelivery.RowHeadersDefaultCellStyle = DataGridViewCellStyle71
        Me.dgvDelivery.RowHeadersVisible = False
        DataGridViewCellStyle72.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle72.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle72.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle72.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle72.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvDelivery.RowsDefaultCellStyle = DataGridViewCellStyle72
        Me.dgvDelivery.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvDelivery.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDelivery.ShowCellErrors = False
        Me.dgvDelivery.Size = New System.Drawing.Size(972, 483)
        Me.dgvDelivery.TabIndex = 10
        Me.tmrSent.Interval = 2000
        Me.tmrEdit.Enabled = True
        Me.tmrEdit.Interval = 3000
        Me.tmrSendToBack.Interval = 2000
        Me.PCGift.Enabled = True
        Me.PCGift.Location = New System.Drawing.Point(0, 0)
        Me.PCGift.Name = "PCGift"
        Me.PCGift.OcxState = CType(resources.GetObject("PCGift.OcxState"), System.Windows.Forms.AxHost.State)
        Me.PCGift.Size = New System.Drawing.Size(23, 23)
        Me.PCGift.TabIndex = 42
        Me.pnlDualDrive.Controls.Add(Me.btnDriveThruOrders)
        Me.pnlDualDrive.Controls.Add(Me.btnOrderScreen)
        Me.pnlDualDrive.Location = New System.Drawing.Point(3, 3)
        Me.pnlDualDrive.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlDualDrive.Name = "pnlDualDrive"
        Me.pnlDualDrive.Size = New System.Drawing.Size(354, 90)
        Me.pnlDualDrive.TabIndex = 55
        Me.pnlDualDrive.Visible = False
        Me.pnlDrivePending.Controls.Add(Me.Button105)
        Me.pnlDrivePending.Controls.Add(Me.Button111)
        Me.pnlDrivePending.Controls.Add(Me.btnDriveEdit)
        Me.pnlDrivePending.Controls.Add(Me.Label114)
        Me.pnlDrivePending.Controls.Add(Me.btnDriveCancel)
        Me.pnlDrivePending.Controls.Add(Me.btnDrivePayout)
        Me.pnlDrivePending.Controls.Add(Me.dgvDrive)
        Me.pnlDrivePending.Location = New System.Drawing.Point(3, 96)
        Me.pnlDrivePending.Name = "pnlDrivePending"
        Me.pnlDrivePending.Size = New System.Drawing.Size(1018, 669)
        Me.pnlDrivePending.TabIndex = 56
        Me.pnlDrivePending.Visible = False
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label114.Location = New System.Drawing.Point(0, 0)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(1018, 45)
        Me.Label114.TabIndex = 11
        Me.Label114.Text = "Pending Drive Thru Orders"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.dgvDrive.AllowUserToAddRows = False
        Me.dgvDrive.AllowUserToDeleteRows = False
        Me.dgvDrive.AllowUserToResizeColumns = False
        Me.dgvDrive.AllowUserToResizeRows = False
        DataGridViewCellStyle73.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle73.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle73.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle73.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvDrive.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle73
        Me.dgvDrive.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDrive.BackgroundColor = System.Drawing.Color.White
        Me.dgvDrive.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle74.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle74.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle74.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle74.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle74.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle74.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle74.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDrive.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle74
        Me.dgvDrive.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle75.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle75.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle75.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle75.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle75.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle75.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle75.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDrive.DefaultCellStyle = DataGridViewCellStyle75
        Me.dgvDrive.EnableHeadersVisualStyles = False
        Me.dgvDrive.GridColor = System.Drawing.Color.Black
        Me.dgvDrive.Location = New System.Drawing.Point(0, 45)
        Me.dgvDrive.MultiSelect = False
        Me.dgvDrive.Name = "dgvDrive"
        Me.dgvDrive.ReadOnly = True
        DataGridViewCellStyle76.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle76.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle76.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle76.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle76.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle76.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDrive.RowHeadersDefaultCellStyle = DataGridViewCellStyle76
        Me.dgvDrive.RowHeadersVisible = False
        DataGridViewCellStyle77.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle77.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle77.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvDrive.RowsDefaultCellStyle = DataGridViewCellStyle77
        Me.dgvDrive.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvDrive.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDrive.ShowCellErrors = False
        Me.dgvDrive.Size = New System.Drawing.Size(972, 531)
        Me.dgvDrive.TabIndex = 7
        Me.pnlDriveThruPending.Controls.Add(Me.dgvDriveThruPendingOrder)
        Me.pnlDriveThruPending.Controls.Add(Me.Button115)
        Me.pnlDriveThruPending.Controls.Add(Me.Button116)
        Me.pnlDriveThruPending.Controls.Add(Me.btnEditDriveThru)
        Me.pnlDriveThruPending.Controls.Add(Me.Label115)
        Me.pnlDriveThruPending.Controls.Add(Me.btnDriveThruCancel)
        Me.pnlDriveThruPending.Controls.Add(Me.btnDriveThruPayout)
        Me.pnlDriveThruPending.Controls.Add(Me.dgvDriveThruPending)
        Me.pnlDriveThruPending.Location = New System.Drawing.Point(3, 96)
        Me.pnlDriveThruPending.Name = "pnlDriveThruPending"
        Me.pnlDriveThruPending.Size = New System.Drawing.Size(1018, 669)
        Me.pnlDriveThruPending.TabIndex = 57
        Me.pnlDriveThruPending.Visible = False
        Me.dgvDriveThruPendingOrder.AllowUserToAddRows = False
        Me.dgvDriveThruPendingOrder.AllowUserToDeleteRows = False
        Me.dgvDriveThruPendingOrder.AllowUserToResizeColumns = False
        Me.dgvDriveThruPendingOrder.AllowUserToResizeRows = False
        DataGridViewCellStyle78.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle78.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle78.SelectionForeColor = System.Drawing.Color.Maroon
        Me.dgvDriveThruPendingOrder.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle78
        Me.dgvDriveThruPendingOrder.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDriveThruPendingOrder.BackgroundColor = System.Drawing.Color.White
        Me.dgvDriveThruPendingOrder.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvDriveThruPendingOrder.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle79.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle79.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle79.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle79.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle79.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle79.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle79.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDriveThruPendingOrder.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle79
        Me.dgvDriveThruPendingOrder.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle80.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle80.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle80.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle80.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle80.SelectionForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle80.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDriveThruPendingOrder.DefaultCellStyle = DataGridViewCellStyle80
        Me.dgvDriveThruPendingOrder.EnableHeadersVisualStyles = False
        Me.dgvDriveThruPendingOrder.GridColor = System.Drawing.Color.Black
        Me.dgvDriveThruPendingOrder.Location = New System.Drawing.Point(0, 45)
        Me.dgvDriveThruPendingOrder.MultiSelect = False
        Me.dgvDriveThruPendingOrder.Name = "dgvDriveThruPendingOrder"
        Me.dgvDriveThruPendingOrder.ReadOnly = True
        DataGridViewCellStyle81.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle81.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle81.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle81.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle81.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle81.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDriveThruPendingOrder.RowHeadersDefaultCellStyle = DataGridViewCellStyle81
        Me.dgvDriveThruPendingOrder.RowHeadersVisible = False
        Me.dgvDriveThruPendingOrder.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvDriveThruPendingOrder.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDriveThruPendingOrder.ShowCellErrors = False
        Me.dgvDriveThruPendingOrder.Size = New System.Drawing.Size(335, 624)
        Me.dgvDriveThruPendingOrder.TabIndex = 30
        Me.Label115.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label115.Location = New System.Drawing.Point(0, 0)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(1018, 45)
        Me.Label115.TabIndex = 11
        Me.Label115.Text = "Pending Drive Thru Orders"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.dgvDriveThruPending.AllowUserToAddRows = False
        Me.dgvDriveThruPending.AllowUserToDeleteRows = False
        Me.dgvDriveThruPending.AllowUserToResizeColumns = False
        Me.dgvDriveThruPending.AllowUserToResizeRows = False
        DataGridViewCellStyle82.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle82.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle82.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle82.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvDriveThruPending.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle82
        Me.dgvDriveThruPending.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDriveThruPending.BackgroundColor = System.Drawing.Color.White
        Me.dgvDriveThruPending.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle83.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle83.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle83.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle83.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle83.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle83.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle83.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDriveThruPending.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle83
        Me.dgvDriveThruPending.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    End Sub

End Class
