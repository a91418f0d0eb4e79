<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Me.txtDrawer2 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtDrawer1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPrinter8 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPrinter7 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPrinter6 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPrinter5 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPrinter4 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPrinter3 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPrinter2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPrinter1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtLogo = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkDrawer1 = New System.Windows.Forms.CheckBox()
        Me.txtWidth = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkRelease = New System.Windows.Forms.CheckBox()
        Me.chkPOSX = New System.Windows.Forms.CheckBox()
        Me.chkDrawer2 = New System.Windows.Forms.CheckBox()
        Me.chkBarcode = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'txtDrawer2
        '
        Me.txtDrawer2.Location = New System.Drawing.Point(96, 246)
        Me.txtDrawer2.Name = "txtDrawer2"
        Me.txtDrawer2.Size = New System.Drawing.Size(122, 20)
        Me.txtDrawer2.TabIndex = 50
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(6, 249)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(84, 13)
        Me.Label12.TabIndex = 49
        Me.Label12.Text = "Drawer 2:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDrawer1
        '
        Me.txtDrawer1.Location = New System.Drawing.Point(96, 220)
        Me.txtDrawer1.Name = "txtDrawer1"
        Me.txtDrawer1.Size = New System.Drawing.Size(122, 20)
        Me.txtDrawer1.TabIndex = 48
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(15, 223)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 13)
        Me.Label7.TabIndex = 47
        Me.Label7.Text = "Drawer 1:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPrinter8
        '
        Me.txtPrinter8.Location = New System.Drawing.Point(96, 194)
        Me.txtPrinter8.Name = "txtPrinter8"
        Me.txtPrinter8.Size = New System.Drawing.Size(151, 20)
        Me.txtPrinter8.TabIndex = 46
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 197)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 13)
        Me.Label8.TabIndex = 45
        Me.Label8.Text = "Printer 8:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPrinter7
        '
        Me.txtPrinter7.Location = New System.Drawing.Point(96, 168)
        Me.txtPrinter7.Name = "txtPrinter7"
        Me.txtPrinter7.Size = New System.Drawing.Size(151, 20)
        Me.txtPrinter7.TabIndex = 44
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(15, 171)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 13)
        Me.Label9.TabIndex = 43
        Me.Label9.Text = "Printer 7:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPrinter6
        '
        Me.txtPrinter6.Location = New System.Drawing.Point(96, 142)
        Me.txtPrinter6.Name = "txtPrinter6"
        Me.txtPrinter6.Size = New System.Drawing.Size(151, 20)
        Me.txtPrinter6.TabIndex = 42
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 145)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 13)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "Printer  6:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPrinter5
        '
        Me.txtPrinter5.Location = New System.Drawing.Point(96, 116)
        Me.txtPrinter5.Name = "txtPrinter5"
        Me.txtPrinter5.Size = New System.Drawing.Size(151, 20)
        Me.txtPrinter5.TabIndex = 40
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 13)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "Printer 5:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPrinter4
        '
        Me.txtPrinter4.Location = New System.Drawing.Point(96, 90)
        Me.txtPrinter4.Name = "txtPrinter4"
        Me.txtPrinter4.Size = New System.Drawing.Size(151, 20)
        Me.txtPrinter4.TabIndex = 38
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 93)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "Printer 4:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPrinter3
        '
        Me.txtPrinter3.Location = New System.Drawing.Point(96, 64)
        Me.txtPrinter3.Name = "txtPrinter3"
        Me.txtPrinter3.Size = New System.Drawing.Size(151, 20)
        Me.txtPrinter3.TabIndex = 36
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Printer 3:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPrinter2
        '
        Me.txtPrinter2.Location = New System.Drawing.Point(96, 38)
        Me.txtPrinter2.Name = "txtPrinter2"
        Me.txtPrinter2.Size = New System.Drawing.Size(151, 20)
        Me.txtPrinter2.TabIndex = 34
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Printer 2:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPrinter1
        '
        Me.txtPrinter1.Location = New System.Drawing.Point(96, 12)
        Me.txtPrinter1.Name = "txtPrinter1"
        Me.txtPrinter1.Size = New System.Drawing.Size(151, 20)
        Me.txtPrinter1.TabIndex = 32
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Printer 1:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(172, 509)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 61
        Me.Button1.Text = "Save"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(6, 509)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 64
        Me.Button2.Text = "Exit"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtLogo
        '
        Me.txtLogo.Location = New System.Drawing.Point(96, 272)
        Me.txtLogo.Name = "txtLogo"
        Me.txtLogo.Size = New System.Drawing.Size(151, 20)
        Me.txtLogo.TabIndex = 66
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(6, 275)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(84, 13)
        Me.Label11.TabIndex = 65
        Me.Label11.Text = "Logo Path:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkDrawer1
        '
        Me.chkDrawer1.AutoSize = True
        Me.chkDrawer1.Location = New System.Drawing.Point(224, 222)
        Me.chkDrawer1.Name = "chkDrawer1"
        Me.chkDrawer1.Size = New System.Drawing.Size(15, 14)
        Me.chkDrawer1.TabIndex = 67
        Me.chkDrawer1.UseVisualStyleBackColor = True
        '
        'txtWidth
        '
        Me.txtWidth.Location = New System.Drawing.Point(96, 434)
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(93, 20)
        Me.txtWidth.TabIndex = 69
        Me.txtWidth.Text = "500"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(12, 437)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(78, 13)
        Me.Label16.TabIndex = 68
        Me.Label16.Text = "Image Width:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkRelease
        '
        Me.chkRelease.AutoSize = True
        Me.chkRelease.Location = New System.Drawing.Point(96, 469)
        Me.chkRelease.Name = "chkRelease"
        Me.chkRelease.Size = New System.Drawing.Size(109, 17)
        Me.chkRelease.TabIndex = 70
        Me.chkRelease.Text = "Release Printers?"
        Me.chkRelease.UseVisualStyleBackColor = True
        '
        'chkPOSX
        '
        Me.chkPOSX.AutoSize = True
        Me.chkPOSX.Checked = True
        Me.chkPOSX.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPOSX.Location = New System.Drawing.Point(150, 402)
        Me.chkPOSX.Name = "chkPOSX"
        Me.chkPOSX.Size = New System.Drawing.Size(97, 17)
        Me.chkPOSX.TabIndex = 71
        Me.chkPOSX.Text = "POS-X Kitchen"
        Me.chkPOSX.UseVisualStyleBackColor = True
        '
        'chkDrawer2
        '
        Me.chkDrawer2.AutoSize = True
        Me.chkDrawer2.Location = New System.Drawing.Point(224, 248)
        Me.chkDrawer2.Name = "chkDrawer2"
        Me.chkDrawer2.Size = New System.Drawing.Size(15, 14)
        Me.chkDrawer2.TabIndex = 72
        Me.chkDrawer2.UseVisualStyleBackColor = True
        '
        'chkBarcode
        '
        Me.chkBarcode.AutoSize = True
        Me.chkBarcode.Location = New System.Drawing.Point(96, 486)
        Me.chkBarcode.Name = "chkBarcode"
        Me.chkBarcode.Size = New System.Drawing.Size(101, 17)
        Me.chkBarcode.TabIndex = 73
        Me.chkBarcode.Text = "Print Barcodes?"
        Me.chkBarcode.UseVisualStyleBackColor = True
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(259, 544)
        Me.Controls.Add(Me.chkBarcode)
        Me.Controls.Add(Me.chkDrawer2)
        Me.Controls.Add(Me.chkPOSX)
        Me.Controls.Add(Me.chkRelease)
        Me.Controls.Add(Me.txtWidth)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.chkDrawer1)
        Me.Controls.Add(Me.txtLogo)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtDrawer2)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtDrawer1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtPrinter8)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtPrinter7)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtPrinter6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtPrinter5)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtPrinter4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtPrinter3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtPrinter2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPrinter1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmSettings"
        Me.Text = "Printer Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDrawer2 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtDrawer1 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPrinter8 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPrinter7 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPrinter6 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPrinter5 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPrinter4 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPrinter3 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPrinter2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPrinter1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtLogo As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkDrawer1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents chkRelease As System.Windows.Forms.CheckBox
    Friend WithEvents chkPOSX As System.Windows.Forms.CheckBox
    Friend WithEvents chkDrawer2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBarcode As System.Windows.Forms.CheckBox
End Class
