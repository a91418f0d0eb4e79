<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.tmrStartUp = New System.Windows.Forms.Timer(Me.components)
        Me.tmrPrinters = New System.Windows.Forms.Timer(Me.components)
        Me.winprtspl = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.tmrTraining = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTest = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox1 = New RichTextBoxPrintCtrl.RichTextBoxPrintCtrl.RichTextBoxPrintCtrl()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.SuspendLayout()
        '
        'tmrStartUp
        '
        Me.tmrStartUp.Enabled = True
        '
        'tmrPrinters
        '
        Me.tmrPrinters.Enabled = True
        Me.tmrPrinters.Interval = 300
        '
        'winprtspl
        '
        Me.winprtspl.Icon = CType(resources.GetObject("winprtspl.Icon"), System.Drawing.Icon)
        Me.winprtspl.Text = "winprtspl"
        Me.winprtspl.Visible = True
        '
        'tmrTraining
        '
        Me.tmrTraining.Enabled = True
        Me.tmrTraining.Interval = 1000
        '
        'tmrTest
        '
        Me.tmrTest.Interval = 5000
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(131, 276)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft JhengHei", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(12, 12)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(260, 258)
        Me.TextBox1.TabIndex = 2
        Me.TextBox1.Text = "Test" & Global.Microsoft.VisualBasic.ChrW(10) & "TEst" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.TextBox1.Visible = False
        '
        'PageSetupDialog1
        '
        Me.PageSetupDialog1.Document = Me.PrintDocument1
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 0)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button1)
        Me.Name = "Form1"
        Me.Text = "Print Server"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tmrStartUp As System.Windows.Forms.Timer
    Friend WithEvents tmrPrinters As System.Windows.Forms.Timer
    Friend WithEvents winprtspl As System.Windows.Forms.NotifyIcon
    Friend WithEvents tmrTraining As System.Windows.Forms.Timer
    Friend WithEvents tmrTest As System.Windows.Forms.Timer
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As RichTextBoxPrintCtrl.RichTextBoxPrintCtrl.RichTextBoxPrintCtrl
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog

End Class
