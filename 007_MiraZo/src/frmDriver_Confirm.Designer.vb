<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDriver_Confirm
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDriver_Confirm))
        Me.Label94 = New System.Windows.Forms.Label()
        Me.dgvDelivery = New System.Windows.Forms.DataGridView()
        Me.lblDriver = New System.Windows.Forms.Label()
        Me.btnDriverOut = New System.Windows.Forms.Button()
        Me.btnCancelDelivery = New System.Windows.Forms.Button()
        CType(Me.dgvDelivery, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label94
        '
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label94.Location = New System.Drawing.Point(12, 9)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(760, 40)
        Me.Label94.TabIndex = 11
        Me.Label94.Text = "Confirm Delivery Orders Going Out"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvDelivery
        '
        Me.dgvDelivery.AllowUserToAddRows = False
        Me.dgvDelivery.AllowUserToDeleteRows = False
        Me.dgvDelivery.AllowUserToResizeColumns = False
        Me.dgvDelivery.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvDelivery.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDelivery.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDelivery.BackgroundColor = System.Drawing.Color.White
        Me.dgvDelivery.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDelivery.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDelivery.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDelivery.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDelivery.Enabled = False
        Me.dgvDelivery.EnableHeadersVisualStyles = False
        Me.dgvDelivery.GridColor = System.Drawing.Color.Black
        Me.dgvDelivery.Location = New System.Drawing.Point(12, 92)
        Me.dgvDelivery.MultiSelect = False
        Me.dgvDelivery.Name = "dgvDelivery"
        Me.dgvDelivery.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDelivery.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvDelivery.RowHeadersVisible = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvDelivery.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvDelivery.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvDelivery.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDelivery.ShowCellErrors = False
        Me.dgvDelivery.Size = New System.Drawing.Size(760, 388)
        Me.dgvDelivery.TabIndex = 12
        '
        'lblDriver
        '
        Me.lblDriver.BackColor = System.Drawing.Color.Transparent
        Me.lblDriver.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDriver.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.lblDriver.Location = New System.Drawing.Point(12, 49)
        Me.lblDriver.Name = "lblDriver"
        Me.lblDriver.Size = New System.Drawing.Size(760, 40)
        Me.lblDriver.TabIndex = 13
        Me.lblDriver.Text = "Driver:"
        Me.lblDriver.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDriverOut
        '
        Me.btnDriverOut.BackColor = System.Drawing.Color.DarkGreen
        Me.btnDriverOut.BackgroundImage = CType(resources.GetObject("btnDriverOut.BackgroundImage"), System.Drawing.Image)
        Me.btnDriverOut.FlatAppearance.BorderSize = 0
        Me.btnDriverOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDriverOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDriverOut.ForeColor = System.Drawing.Color.White
        Me.btnDriverOut.Location = New System.Drawing.Point(650, 486)
        Me.btnDriverOut.Name = "btnDriverOut"
        Me.btnDriverOut.Size = New System.Drawing.Size(122, 66)
        Me.btnDriverOut.TabIndex = 33
        Me.btnDriverOut.Tag = "btnColorGreen"
        Me.btnDriverOut.Text = "Confirm"
        Me.btnDriverOut.UseVisualStyleBackColor = False
        '
        'btnCancelDelivery
        '
        Me.btnCancelDelivery.BackColor = System.Drawing.Color.White
        Me.btnCancelDelivery.BackgroundImage = CType(resources.GetObject("btnCancelDelivery.BackgroundImage"), System.Drawing.Image)
        Me.btnCancelDelivery.FlatAppearance.BorderSize = 0
        Me.btnCancelDelivery.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelDelivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelDelivery.ForeColor = System.Drawing.Color.White
        Me.btnCancelDelivery.Location = New System.Drawing.Point(522, 486)
        Me.btnCancelDelivery.Name = "btnCancelDelivery"
        Me.btnCancelDelivery.Size = New System.Drawing.Size(122, 66)
        Me.btnCancelDelivery.TabIndex = 34
        Me.btnCancelDelivery.Tag = "btnColorRed"
        Me.btnCancelDelivery.Text = "Cancel"
        Me.btnCancelDelivery.UseVisualStyleBackColor = False
        '
        'frmDriver_Confirm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 564)
        Me.Controls.Add(Me.btnDriverOut)
        Me.Controls.Add(Me.btnCancelDelivery)
        Me.Controls.Add(Me.lblDriver)
        Me.Controls.Add(Me.dgvDelivery)
        Me.Controls.Add(Me.Label94)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmDriver_Confirm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Delivery Confirm"
        Me.TopMost = True
        CType(Me.dgvDelivery, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents dgvDelivery As System.Windows.Forms.DataGridView
    Friend WithEvents lblDriver As System.Windows.Forms.Label
    Friend WithEvents btnDriverOut As System.Windows.Forms.Button
    Friend WithEvents btnCancelDelivery As System.Windows.Forms.Button
End Class
