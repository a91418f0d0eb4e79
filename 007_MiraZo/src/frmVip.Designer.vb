<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVip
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
        Me.lblVIP = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblPointsTotal = New System.Windows.Forms.Label()
        Me.lblPointsAvailable = New System.Windows.Forms.Label()
        Me.lblPointsUsed = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblPercent = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnManual = New System.Windows.Forms.Button()
        Me.txtPercent = New System.Windows.Forms.TextBox()
        Me.pnlCoupDetail = New System.Windows.Forms.Panel()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.lblName = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.flwCoups = New System.Windows.Forms.FlowLayoutPanel()
        Me.txtPoints = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.pnlCoupDetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblVIP
        '
        Me.lblVIP.BackColor = System.Drawing.Color.Transparent
        Me.lblVIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVIP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.lblVIP.Location = New System.Drawing.Point(12, 22)
        Me.lblVIP.Name = "lblVIP"
        Me.lblVIP.Size = New System.Drawing.Size(1000, 33)
        Me.lblVIP.TabIndex = 10
        Me.lblVIP.Text = "VIP Card Member"
        Me.lblVIP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(13, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 29)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Total Points:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(730, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(207, 29)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Points Available:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPointsTotal
        '
        Me.lblPointsTotal.BackColor = System.Drawing.Color.Transparent
        Me.lblPointsTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPointsTotal.ForeColor = System.Drawing.Color.Black
        Me.lblPointsTotal.Location = New System.Drawing.Point(179, 74)
        Me.lblPointsTotal.Name = "lblPointsTotal"
        Me.lblPointsTotal.Size = New System.Drawing.Size(69, 29)
        Me.lblPointsTotal.TabIndex = 14
        Me.lblPointsTotal.Text = "1000"
        Me.lblPointsTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPointsAvailable
        '
        Me.lblPointsAvailable.BackColor = System.Drawing.Color.Transparent
        Me.lblPointsAvailable.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPointsAvailable.ForeColor = System.Drawing.Color.Black
        Me.lblPointsAvailable.Location = New System.Drawing.Point(943, 74)
        Me.lblPointsAvailable.Name = "lblPointsAvailable"
        Me.lblPointsAvailable.Size = New System.Drawing.Size(69, 29)
        Me.lblPointsAvailable.TabIndex = 16
        Me.lblPointsAvailable.Text = "1000"
        Me.lblPointsAvailable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPointsUsed
        '
        Me.lblPointsUsed.BackColor = System.Drawing.Color.Transparent
        Me.lblPointsUsed.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPointsUsed.ForeColor = System.Drawing.Color.Black
        Me.lblPointsUsed.Location = New System.Drawing.Point(561, 74)
        Me.lblPointsUsed.Name = "lblPointsUsed"
        Me.lblPointsUsed.Size = New System.Drawing.Size(69, 29)
        Me.lblPointsUsed.TabIndex = 18
        Me.lblPointsUsed.Text = "1000"
        Me.lblPointsUsed.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(394, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(161, 29)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Points Used:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.menu_green
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(912, 678)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 75)
        Me.Button1.TabIndex = 29
        Me.Button1.Tag = "btnColorGreen"
        Me.Button1.Text = "Done"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'lblPercent
        '
        Me.lblPercent.BackColor = System.Drawing.Color.Transparent
        Me.lblPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercent.ForeColor = System.Drawing.Color.Black
        Me.lblPercent.Location = New System.Drawing.Point(214, 714)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(85, 29)
        Me.lblPercent.TabIndex = 31
        Me.lblPercent.Text = "100%"
        Me.lblPercent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(13, 714)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(195, 29)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "Percentage Off:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnManual
        '
        Me.btnManual.BackColor = System.Drawing.Color.Transparent
        Me.btnManual.BackgroundImage = My.Resources.Resources.menu_blue
        Me.btnManual.FlatAppearance.BorderSize = 0
        Me.btnManual.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnManual.Location = New System.Drawing.Point(305, 678)
        Me.btnManual.Name = "btnManual"
        Me.btnManual.Size = New System.Drawing.Size(100, 78)
        Me.btnManual.TabIndex = 39
        Me.btnManual.Tag = "btnColorBlue"
        Me.btnManual.Text = "Edit Percent Off"
        Me.btnManual.UseVisualStyleBackColor = False
        '
        'txtPercent
        '
        Me.txtPercent.Location = New System.Drawing.Point(450, 703)
        Me.txtPercent.Name = "txtPercent"
        Me.txtPercent.Size = New System.Drawing.Size(100, 20)
        Me.txtPercent.TabIndex = 40
        Me.txtPercent.Visible = False
        '
        'pnlCoupDetail
        '
        Me.pnlCoupDetail.BackColor = System.Drawing.Color.White
        Me.pnlCoupDetail.Controls.Add(Me.Button18)
        Me.pnlCoupDetail.Controls.Add(Me.Button25)
        Me.pnlCoupDetail.Controls.Add(Me.lblName)
        Me.pnlCoupDetail.Controls.Add(Me.Label16)
        Me.pnlCoupDetail.Controls.Add(Me.Label14)
        Me.pnlCoupDetail.Controls.Add(Me.lblDesc)
        Me.pnlCoupDetail.Location = New System.Drawing.Point(18, 108)
        Me.pnlCoupDetail.Name = "pnlCoupDetail"
        Me.pnlCoupDetail.Size = New System.Drawing.Size(994, 564)
        Me.pnlCoupDetail.TabIndex = 42
        Me.pnlCoupDetail.Visible = False
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.White
        Me.Button18.BackgroundImage = My.Resources.Resources.menu_button_blue
        Me.Button18.FlatAppearance.BorderSize = 0
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.ForeColor = System.Drawing.Color.White
        Me.Button18.Location = New System.Drawing.Point(869, 495)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(122, 66)
        Me.Button18.TabIndex = 31
        Me.Button18.Tag = "btnColorSapphire"
        Me.Button18.Text = "Use Reward"
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Button25
        '
        Me.Button25.BackColor = System.Drawing.Color.White
        Me.Button25.BackgroundImage = My.Resources.Resources.cancel
        Me.Button25.FlatAppearance.BorderSize = 0
        Me.Button25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button25.ForeColor = System.Drawing.Color.White
        Me.Button25.Location = New System.Drawing.Point(8, 495)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(122, 66)
        Me.Button25.TabIndex = 30
        Me.Button25.Tag = "btnColorRed"
        Me.Button25.Text = "Cancel"
        Me.Button25.UseVisualStyleBackColor = False
        '
        'lblName
        '
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.ForeColor = System.Drawing.Color.Black
        Me.lblName.Location = New System.Drawing.Point(239, 119)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(352, 33)
        Me.lblName.TabIndex = 37
        Me.lblName.Text = "Coupon Name"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(3, 152)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(230, 33)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "Coupon Description:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(3, 119)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(230, 33)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "Coupon Title:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDesc
        '
        Me.lblDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesc.ForeColor = System.Drawing.Color.Black
        Me.lblDesc.Location = New System.Drawing.Point(239, 157)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(352, 305)
        Me.lblDesc.TabIndex = 38
        Me.lblDesc.Text = "Coupon desc"
        '
        'flwCoups
        '
        Me.flwCoups.Location = New System.Drawing.Point(18, 108)
        Me.flwCoups.Name = "flwCoups"
        Me.flwCoups.Size = New System.Drawing.Size(994, 564)
        Me.flwCoups.TabIndex = 43
        '
        'txtPoints
        '
        Me.txtPoints.Location = New System.Drawing.Point(556, 703)
        Me.txtPoints.Name = "txtPoints"
        Me.txtPoints.Size = New System.Drawing.Size(100, 20)
        Me.txtPoints.TabIndex = 44
        Me.txtPoints.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.menu_orange
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(806, 678)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 75)
        Me.Button2.TabIndex = 45
        Me.Button2.Tag = "btnColorOrange"
        Me.Button2.Text = "Add Points"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'frmVip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.background_1024x768
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.txtPoints)
        Me.Controls.Add(Me.txtPercent)
        Me.Controls.Add(Me.btnManual)
        Me.Controls.Add(Me.lblPercent)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblPointsUsed)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblPointsAvailable)
        Me.Controls.Add(Me.lblPointsTotal)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblVIP)
        Me.Controls.Add(Me.pnlCoupDetail)
        Me.Controls.Add(Me.flwCoups)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmVip"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmVip"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Yellow
        Me.pnlCoupDetail.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblVIP As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblPointsTotal As System.Windows.Forms.Label
    Friend WithEvents lblPointsAvailable As System.Windows.Forms.Label
    Friend WithEvents lblPointsUsed As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnManual As System.Windows.Forms.Button
    Friend WithEvents txtPercent As System.Windows.Forms.TextBox
    Friend WithEvents pnlCoupDetail As System.Windows.Forms.Panel
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents flwCoups As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents txtPoints As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
