<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTill_Open
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btnTill2 = New System.Windows.Forms.Button()
        Me.btnStandard = New System.Windows.Forms.Button()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(800, 75)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Open Till Amount"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.menu_red
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(3, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(72, 72)
        Me.Button3.TabIndex = 31
        Me.Button3.Tag = "btnExit"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'btnTill2
        '
        Me.btnTill2.BackColor = System.Drawing.Color.Transparent
        Me.btnTill2.BackgroundImage = My.Resources.Resources.menu_green
        Me.btnTill2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTill2.FlatAppearance.BorderSize = 0
        Me.btnTill2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTill2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTill2.Location = New System.Drawing.Point(402, 300)
        Me.btnTill2.Name = "btnTill2"
        Me.btnTill2.Size = New System.Drawing.Size(395, 297)
        Me.btnTill2.TabIndex = 30
        Me.btnTill2.Tag = "btnColorRed"
        Me.btnTill2.Text = "Custom Amount"
        Me.btnTill2.UseVisualStyleBackColor = False
        '
        'btnStandard
        '
        Me.btnStandard.BackColor = System.Drawing.Color.Transparent
        Me.btnStandard.BackgroundImage = My.Resources.Resources.menu_green
        Me.btnStandard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnStandard.FlatAppearance.BorderSize = 0
        Me.btnStandard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStandard.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStandard.Location = New System.Drawing.Point(3, 300)
        Me.btnStandard.Name = "btnStandard"
        Me.btnStandard.Size = New System.Drawing.Size(395, 297)
        Me.btnStandard.TabIndex = 29
        Me.btnStandard.Tag = "btnColorGreen"
        Me.btnStandard.Text = "Standard"
        Me.btnStandard.UseVisualStyleBackColor = False
        '
        'txtAmount
        '
        Me.txtAmount.Location = New System.Drawing.Point(124, 95)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(52, 20)
        Me.txtAmount.TabIndex = 32
        Me.txtAmount.Visible = False
        '
        'frmTill_Open
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Yellow
        Me.BackgroundImage = My.Resources.Resources.dialog
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.btnTill2)
        Me.Controls.Add(Me.btnStandard)
        Me.Controls.Add(Me.Label4)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmTill_Open"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmTill_Open"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Yellow
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btnTill2 As System.Windows.Forms.Button
    Friend WithEvents btnStandard As System.Windows.Forms.Button
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
End Class
