<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDriver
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDriver))
        Me.Label94 = New System.Windows.Forms.Label()
        Me.btnDriverOut = New System.Windows.Forms.Button()
        Me.btnCancelDelivery = New System.Windows.Forms.Button()
        Me.cmbDriver = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Label94
        '
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label94.Location = New System.Drawing.Point(12, 9)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(276, 40)
        Me.Label94.TabIndex = 10
        Me.Label94.Text = "Select a Driver"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDriverOut
        '
        Me.btnDriverOut.BackColor = System.Drawing.Color.DarkGreen
        Me.btnDriverOut.BackgroundImage = CType(resources.GetObject("btnDriverOut.BackgroundImage"), System.Drawing.Image)
        Me.btnDriverOut.FlatAppearance.BorderSize = 0
        Me.btnDriverOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDriverOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDriverOut.ForeColor = System.Drawing.Color.White
        Me.btnDriverOut.Location = New System.Drawing.Point(161, 143)
        Me.btnDriverOut.Name = "btnDriverOut"
        Me.btnDriverOut.Size = New System.Drawing.Size(122, 66)
        Me.btnDriverOut.TabIndex = 31
        Me.btnDriverOut.Tag = "btnColorGreen"
        Me.btnDriverOut.Text = "Submit"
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
        Me.btnCancelDelivery.Location = New System.Drawing.Point(17, 143)
        Me.btnCancelDelivery.Name = "btnCancelDelivery"
        Me.btnCancelDelivery.Size = New System.Drawing.Size(122, 66)
        Me.btnCancelDelivery.TabIndex = 32
        Me.btnCancelDelivery.Tag = "btnColorRed"
        Me.btnCancelDelivery.Text = "Cancel"
        Me.btnCancelDelivery.UseVisualStyleBackColor = False
        '
        'cmbDriver
        '
        Me.cmbDriver.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDriver.FormattingEnabled = True
        Me.cmbDriver.Location = New System.Drawing.Point(17, 71)
        Me.cmbDriver.Name = "cmbDriver"
        Me.cmbDriver.Size = New System.Drawing.Size(266, 28)
        Me.cmbDriver.TabIndex = 33
        '
        'frmDriver
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Yellow
        Me.BackgroundImage = My.Resources.Resources.dialog
        Me.ClientSize = New System.Drawing.Size(300, 222)
        Me.Controls.Add(Me.cmbDriver)
        Me.Controls.Add(Me.btnDriverOut)
        Me.Controls.Add(Me.btnCancelDelivery)
        Me.Controls.Add(Me.Label94)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmDriver"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmDriver"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Yellow
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents btnDriverOut As System.Windows.Forms.Button
    Friend WithEvents btnCancelDelivery As System.Windows.Forms.Button
    Friend WithEvents cmbDriver As System.Windows.Forms.ComboBox
End Class
