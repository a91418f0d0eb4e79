<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConnectionBackup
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
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.tmrNetwork = New System.Windows.Forms.Timer(Me.components)
        Me.tmrServer = New System.Windows.Forms.Timer(Me.components)
        Me.tmrRouter = New System.Windows.Forms.Timer(Me.components)
        Me.tmrInternet = New System.Windows.Forms.Timer(Me.components)
        Me.Label01 = New System.Windows.Forms.Label()
        Me.prgBar = New System.Windows.Forms.ProgressBar()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.pnlComplete = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlComplete.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.lblTitle.Location = New System.Drawing.Point(12, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(576, 33)
        Me.lblTitle.TabIndex = 64
        Me.lblTitle.Text = "Switching to Backup Server"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrNetwork
        '
        Me.tmrNetwork.Interval = 1000
        '
        'tmrServer
        '
        Me.tmrServer.Interval = 1000
        '
        'tmrRouter
        '
        Me.tmrRouter.Interval = 1000
        '
        'tmrInternet
        '
        Me.tmrInternet.Interval = 1000
        '
        'Label01
        '
        Me.Label01.BackColor = System.Drawing.Color.Transparent
        Me.Label01.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label01.Location = New System.Drawing.Point(12, 42)
        Me.Label01.Name = "Label01"
        Me.Label01.Size = New System.Drawing.Size(576, 104)
        Me.Label01.TabIndex = 70
        Me.Label01.Text = "Please wait while the backup server is configured..."
        Me.Label01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'prgBar
        '
        Me.prgBar.Location = New System.Drawing.Point(173, 213)
        Me.prgBar.Name = "prgBar"
        Me.prgBar.Size = New System.Drawing.Size(254, 23)
        Me.prgBar.TabIndex = 72
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(12, 171)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(576, 34)
        Me.lblStatus.TabIndex = 73
        Me.lblStatus.Text = "Creating backup database..."
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlComplete
        '
        Me.pnlComplete.BackColor = System.Drawing.Color.White
        Me.pnlComplete.Controls.Add(Me.Label2)
        Me.pnlComplete.Controls.Add(Me.btnClose)
        Me.pnlComplete.Location = New System.Drawing.Point(21, 45)
        Me.pnlComplete.Name = "pnlComplete"
        Me.pnlComplete.Size = New System.Drawing.Size(560, 292)
        Me.pnlComplete.TabIndex = 74
        Me.pnlComplete.Visible = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImage = Global.MiraZo.My.Resources.Resources.menu_green
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(230, 173)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 75)
        Me.btnClose.TabIndex = 75
        Me.btnClose.Tag = "1"
        Me.btnClose.Text = "Continue"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(554, 165)
        Me.Label2.TabIndex = 76
        Me.Label2.Text = "The backup server has been configured.  Please continue to restart the OrderCount" & _
    "er Point of Sale software."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmConnectionBackup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Yellow
        Me.BackgroundImage = Global.MiraZo.My.Resources.Resources.background_600x700
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(600, 349)
        Me.Controls.Add(Me.pnlComplete)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.prgBar)
        Me.Controls.Add(Me.Label01)
        Me.Controls.Add(Me.lblTitle)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmConnectionBackup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Item Information"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Yellow
        Me.pnlComplete.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents tmrNetwork As System.Windows.Forms.Timer
    Friend WithEvents tmrServer As System.Windows.Forms.Timer
    Friend WithEvents tmrRouter As System.Windows.Forms.Timer
    Friend WithEvents tmrInternet As System.Windows.Forms.Timer
    Friend WithEvents Label01 As System.Windows.Forms.Label
    Friend WithEvents prgBar As System.Windows.Forms.ProgressBar
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents pnlComplete As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
