<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplash
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplash))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblLoading = New System.Windows.Forms.Label()
        Me.tmrLoad1 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrLoad4 = New System.Windows.Forms.Timer(Me.components)
        Me.bgwUpdateDatabase = New System.ComponentModel.BackgroundWorker()
        Me.txtMenuCategoryImages = New System.Windows.Forms.TextBox()
        Me.txtSubitemImages = New System.Windows.Forms.TextBox()
        Me.txtOption2Optionset = New System.Windows.Forms.TextBox()
        Me.txtReports = New System.Windows.Forms.TextBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.ajax_loader
        Me.PictureBox1.Location = New System.Drawing.Point(192, 157)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(217, 20)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Font = New System.Drawing.Font("Malgun Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(354, 270)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(234, 21)
        Me.lblVersion.TabIndex = 2
        Me.lblVersion.Text = "version el.337.1r1"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoading
        '
        Me.lblLoading.AutoSize = True
        Me.lblLoading.BackColor = System.Drawing.Color.Transparent
        Me.lblLoading.Font = New System.Drawing.Font("Malgun Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoading.Location = New System.Drawing.Point(12, 270)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(143, 21)
        Me.lblLoading.TabIndex = 3
        Me.lblLoading.Text = "version el.337.1r1"
        '
        'tmrLoad1
        '
        Me.tmrLoad1.Interval = 1000
        '
        'tmrLoad4
        '
        Me.tmrLoad4.Interval = 3000
        '
        'bgwUpdateDatabase
        '
        Me.bgwUpdateDatabase.WorkerReportsProgress = True
        '
        'txtMenuCategoryImages
        '
        Me.txtMenuCategoryImages.Location = New System.Drawing.Point(304, 183)
        Me.txtMenuCategoryImages.Multiline = True
        Me.txtMenuCategoryImages.Name = "txtMenuCategoryImages"
        Me.txtMenuCategoryImages.Size = New System.Drawing.Size(210, 101)
        Me.txtMenuCategoryImages.TabIndex = 5
        Me.txtMenuCategoryImages.Text = resources.GetString("txtMenuCategoryImages.Text")
        Me.txtMenuCategoryImages.Visible = False
        '
        'txtSubitemImages
        '
        Me.txtSubitemImages.Location = New System.Drawing.Point(12, 183)
        Me.txtSubitemImages.Multiline = True
        Me.txtSubitemImages.Name = "txtSubitemImages"
        Me.txtSubitemImages.Size = New System.Drawing.Size(210, 101)
        Me.txtSubitemImages.TabIndex = 6
        Me.txtSubitemImages.Text = resources.GetString("txtSubitemImages.Text")
        Me.txtSubitemImages.Visible = False
        '
        'txtOption2Optionset
        '
        Me.txtOption2Optionset.Location = New System.Drawing.Point(138, 183)
        Me.txtOption2Optionset.Multiline = True
        Me.txtOption2Optionset.Name = "txtOption2Optionset"
        Me.txtOption2Optionset.Size = New System.Drawing.Size(210, 101)
        Me.txtOption2Optionset.TabIndex = 7
        Me.txtOption2Optionset.Text = resources.GetString("txtOption2Optionset.Text")
        Me.txtOption2Optionset.Visible = False
        '
        'txtReports
        '
        Me.txtReports.Location = New System.Drawing.Point(173, 183)
        Me.txtReports.Multiline = True
        Me.txtReports.Name = "txtReports"
        Me.txtReports.Size = New System.Drawing.Size(210, 101)
        Me.txtReports.TabIndex = 8
        Me.txtReports.Text = resources.GetString("txtReports.Text")
        Me.txtReports.Visible = False
        '
        'frmSplash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Yellow
        Me.BackgroundImage = My.Resources.Resources.splash_v21
        Me.ClientSize = New System.Drawing.Size(600, 300)
        Me.Controls.Add(Me.txtReports)
        Me.Controls.Add(Me.txtOption2Optionset)
        Me.Controls.Add(Me.txtSubitemImages)
        Me.Controls.Add(Me.txtMenuCategoryImages)
        Me.Controls.Add(Me.lblLoading)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSplash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmSplash"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Yellow
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblLoading As System.Windows.Forms.Label
    Friend WithEvents tmrLoad1 As System.Windows.Forms.Timer
    Friend WithEvents tmrLoad2 As System.Windows.Forms.Timer
    Friend WithEvents tmrLoad3 As System.Windows.Forms.Timer
    Friend WithEvents tmrLoad4 As System.Windows.Forms.Timer
    Friend WithEvents bgwUpdateDatabase As System.ComponentModel.BackgroundWorker
    Friend WithEvents txtMenuCategoryImages As System.Windows.Forms.TextBox
    Friend WithEvents txtSubitemImages As System.Windows.Forms.TextBox
    Friend WithEvents txtOption2Optionset As System.Windows.Forms.TextBox
    Friend WithEvents txtReports As System.Windows.Forms.TextBox
End Class
