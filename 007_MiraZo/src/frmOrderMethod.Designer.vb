<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrderMethod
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
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnDineIn = New System.Windows.Forms.Button()
        Me.btnTakeout = New System.Windows.Forms.Button()
        Me.btnDelivery = New System.Windows.Forms.Button()
        Me.btnBarTab = New System.Windows.Forms.Button()
        Me.btnTable = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(12, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(776, 33)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Select an Order Method to Change Current Order"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDineIn
        '
        Me.btnDineIn.BackColor = System.Drawing.Color.DarkGreen
        Me.btnDineIn.BackgroundImage = My.Resources.Resources.dine_in
        Me.btnDineIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDineIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDineIn.ForeColor = System.Drawing.Color.White
        Me.btnDineIn.Location = New System.Drawing.Point(94, 55)
        Me.btnDineIn.Name = "btnDineIn"
        Me.btnDineIn.Size = New System.Drawing.Size(200, 101)
        Me.btnDineIn.TabIndex = 23
        Me.btnDineIn.UseVisualStyleBackColor = False
        '
        'btnTakeout
        '
        Me.btnTakeout.BackColor = System.Drawing.Color.DarkGreen
        Me.btnTakeout.BackgroundImage = My.Resources.Resources.takeout
        Me.btnTakeout.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTakeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTakeout.ForeColor = System.Drawing.Color.White
        Me.btnTakeout.Location = New System.Drawing.Point(300, 55)
        Me.btnTakeout.Name = "btnTakeout"
        Me.btnTakeout.Size = New System.Drawing.Size(200, 101)
        Me.btnTakeout.TabIndex = 24
        Me.btnTakeout.UseVisualStyleBackColor = False
        '
        'btnDelivery
        '
        Me.btnDelivery.BackColor = System.Drawing.Color.DarkGreen
        Me.btnDelivery.BackgroundImage = My.Resources.Resources.delivery
        Me.btnDelivery.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelivery.ForeColor = System.Drawing.Color.White
        Me.btnDelivery.Location = New System.Drawing.Point(200, 162)
        Me.btnDelivery.Name = "btnDelivery"
        Me.btnDelivery.Size = New System.Drawing.Size(200, 101)
        Me.btnDelivery.TabIndex = 25
        Me.btnDelivery.UseVisualStyleBackColor = False
        '
        'btnBarTab
        '
        Me.btnBarTab.BackColor = System.Drawing.Color.DarkGreen
        Me.btnBarTab.BackgroundImage = My.Resources.Resources.bar_tab
        Me.btnBarTab.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBarTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBarTab.ForeColor = System.Drawing.Color.White
        Me.btnBarTab.Location = New System.Drawing.Point(506, 55)
        Me.btnBarTab.Name = "btnBarTab"
        Me.btnBarTab.Size = New System.Drawing.Size(200, 101)
        Me.btnBarTab.TabIndex = 26
        Me.btnBarTab.UseVisualStyleBackColor = False
        '
        'btnTable
        '
        Me.btnTable.BackColor = System.Drawing.Color.DarkGreen
        Me.btnTable.BackgroundImage = My.Resources.Resources.table_order
        Me.btnTable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTable.ForeColor = System.Drawing.Color.White
        Me.btnTable.Location = New System.Drawing.Point(406, 162)
        Me.btnTable.Name = "btnTable"
        Me.btnTable.Size = New System.Drawing.Size(200, 101)
        Me.btnTable.TabIndex = 27
        Me.btnTable.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.menu_red
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(350, 292)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 75)
        Me.Button2.TabIndex = 30
        Me.Button2.Tag = "btnColorRed"
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'frmOrderMethod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Yellow
        Me.BackgroundImage = My.Resources.Resources.background_800x400
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(800, 400)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnTable)
        Me.Controls.Add(Me.btnDineIn)
        Me.Controls.Add(Me.btnTakeout)
        Me.Controls.Add(Me.btnDelivery)
        Me.Controls.Add(Me.btnBarTab)
        Me.Controls.Add(Me.Label4)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmOrderMethod"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmOrderMethod"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnDineIn As System.Windows.Forms.Button
    Friend WithEvents btnTakeout As System.Windows.Forms.Button
    Friend WithEvents btnDelivery As System.Windows.Forms.Button
    Friend WithEvents btnBarTab As System.Windows.Forms.Button
    Friend WithEvents btnTable As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
