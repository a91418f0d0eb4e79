<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu_Modifiers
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
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtPrint12 = New System.Windows.Forms.TextBox()
        Me.txtPrint11 = New System.Windows.Forms.TextBox()
        Me.txtPrint10 = New System.Windows.Forms.TextBox()
        Me.txtPrint9 = New System.Windows.Forms.TextBox()
        Me.txtPrint8 = New System.Windows.Forms.TextBox()
        Me.txtPrint7 = New System.Windows.Forms.TextBox()
        Me.txtPrint6 = New System.Windows.Forms.TextBox()
        Me.txtPrint5 = New System.Windows.Forms.TextBox()
        Me.txtPrint4 = New System.Windows.Forms.TextBox()
        Me.txtPrint3 = New System.Windows.Forms.TextBox()
        Me.txtPrint2 = New System.Windows.Forms.TextBox()
        Me.txtPrint1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAbb12 = New System.Windows.Forms.MaskedTextBox()
        Me.txtName12 = New System.Windows.Forms.TextBox()
        Me.txtAbb11 = New System.Windows.Forms.MaskedTextBox()
        Me.txtName11 = New System.Windows.Forms.TextBox()
        Me.txtAbb10 = New System.Windows.Forms.MaskedTextBox()
        Me.txtName10 = New System.Windows.Forms.TextBox()
        Me.txtAbb9 = New System.Windows.Forms.MaskedTextBox()
        Me.txtName9 = New System.Windows.Forms.TextBox()
        Me.txtAbb8 = New System.Windows.Forms.MaskedTextBox()
        Me.txtName8 = New System.Windows.Forms.TextBox()
        Me.txtAbb7 = New System.Windows.Forms.MaskedTextBox()
        Me.txtName7 = New System.Windows.Forms.TextBox()
        Me.txtAbb6 = New System.Windows.Forms.MaskedTextBox()
        Me.txtName6 = New System.Windows.Forms.TextBox()
        Me.txtAbb5 = New System.Windows.Forms.MaskedTextBox()
        Me.txtName5 = New System.Windows.Forms.TextBox()
        Me.txtAbb4 = New System.Windows.Forms.MaskedTextBox()
        Me.txtName4 = New System.Windows.Forms.TextBox()
        Me.txtAbb3 = New System.Windows.Forms.MaskedTextBox()
        Me.txtName3 = New System.Windows.Forms.TextBox()
        Me.txtAbb2 = New System.Windows.Forms.MaskedTextBox()
        Me.txtName2 = New System.Windows.Forms.TextBox()
        Me.txtAbb1 = New System.Windows.Forms.MaskedTextBox()
        Me.txtName1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNoModPrint = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.menu_red
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(3, 675)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(115, 90)
        Me.Button2.TabIndex = 30
        Me.Button2.Tag = "btnColorRed"
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.menu_green
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(906, 675)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(115, 90)
        Me.Button1.TabIndex = 31
        Me.Button1.Tag = "btnColorGreen"
        Me.Button1.Text = "Save"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'txtPrint12
        '
        Me.txtPrint12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrint12.Location = New System.Drawing.Point(603, 537)
        Me.txtPrint12.Name = "txtPrint12"
        Me.txtPrint12.Size = New System.Drawing.Size(83, 22)
        Me.txtPrint12.TabIndex = 122
        '
        'txtPrint11
        '
        Me.txtPrint11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrint11.Location = New System.Drawing.Point(603, 509)
        Me.txtPrint11.Name = "txtPrint11"
        Me.txtPrint11.Size = New System.Drawing.Size(83, 22)
        Me.txtPrint11.TabIndex = 121
        '
        'txtPrint10
        '
        Me.txtPrint10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrint10.Location = New System.Drawing.Point(603, 481)
        Me.txtPrint10.Name = "txtPrint10"
        Me.txtPrint10.Size = New System.Drawing.Size(83, 22)
        Me.txtPrint10.TabIndex = 120
        '
        'txtPrint9
        '
        Me.txtPrint9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrint9.Location = New System.Drawing.Point(603, 453)
        Me.txtPrint9.Name = "txtPrint9"
        Me.txtPrint9.Size = New System.Drawing.Size(83, 22)
        Me.txtPrint9.TabIndex = 119
        '
        'txtPrint8
        '
        Me.txtPrint8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrint8.Location = New System.Drawing.Point(603, 425)
        Me.txtPrint8.Name = "txtPrint8"
        Me.txtPrint8.Size = New System.Drawing.Size(83, 22)
        Me.txtPrint8.TabIndex = 118
        '
        'txtPrint7
        '
        Me.txtPrint7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrint7.Location = New System.Drawing.Point(603, 397)
        Me.txtPrint7.Name = "txtPrint7"
        Me.txtPrint7.Size = New System.Drawing.Size(83, 22)
        Me.txtPrint7.TabIndex = 117
        '
        'txtPrint6
        '
        Me.txtPrint6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrint6.Location = New System.Drawing.Point(603, 369)
        Me.txtPrint6.Name = "txtPrint6"
        Me.txtPrint6.Size = New System.Drawing.Size(83, 22)
        Me.txtPrint6.TabIndex = 116
        '
        'txtPrint5
        '
        Me.txtPrint5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrint5.Location = New System.Drawing.Point(603, 341)
        Me.txtPrint5.Name = "txtPrint5"
        Me.txtPrint5.Size = New System.Drawing.Size(83, 22)
        Me.txtPrint5.TabIndex = 115
        '
        'txtPrint4
        '
        Me.txtPrint4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrint4.Location = New System.Drawing.Point(603, 313)
        Me.txtPrint4.Name = "txtPrint4"
        Me.txtPrint4.Size = New System.Drawing.Size(83, 22)
        Me.txtPrint4.TabIndex = 114
        '
        'txtPrint3
        '
        Me.txtPrint3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrint3.Location = New System.Drawing.Point(603, 285)
        Me.txtPrint3.Name = "txtPrint3"
        Me.txtPrint3.Size = New System.Drawing.Size(83, 22)
        Me.txtPrint3.TabIndex = 113
        '
        'txtPrint2
        '
        Me.txtPrint2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrint2.Location = New System.Drawing.Point(603, 257)
        Me.txtPrint2.Name = "txtPrint2"
        Me.txtPrint2.Size = New System.Drawing.Size(83, 22)
        Me.txtPrint2.TabIndex = 112
        '
        'txtPrint1
        '
        Me.txtPrint1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrint1.Location = New System.Drawing.Point(603, 229)
        Me.txtPrint1.Name = "txtPrint1"
        Me.txtPrint1.Size = New System.Drawing.Size(83, 22)
        Me.txtPrint1.TabIndex = 111
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(577, 210)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(138, 16)
        Me.Label3.TabIndex = 110
        Me.Label3.Text = "Print Priority"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAbb12
        '
        Me.txtAbb12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAbb12.Location = New System.Drawing.Point(471, 537)
        Me.txtAbb12.Mask = "AAA"
        Me.txtAbb12.Name = "txtAbb12"
        Me.txtAbb12.Size = New System.Drawing.Size(100, 22)
        Me.txtAbb12.TabIndex = 109
        '
        'txtName12
        '
        Me.txtName12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName12.Location = New System.Drawing.Point(309, 537)
        Me.txtName12.Name = "txtName12"
        Me.txtName12.Size = New System.Drawing.Size(138, 22)
        Me.txtName12.TabIndex = 108
        '
        'txtAbb11
        '
        Me.txtAbb11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAbb11.Location = New System.Drawing.Point(471, 509)
        Me.txtAbb11.Mask = "AAA"
        Me.txtAbb11.Name = "txtAbb11"
        Me.txtAbb11.Size = New System.Drawing.Size(100, 22)
        Me.txtAbb11.TabIndex = 107
        '
        'txtName11
        '
        Me.txtName11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName11.Location = New System.Drawing.Point(309, 509)
        Me.txtName11.Name = "txtName11"
        Me.txtName11.Size = New System.Drawing.Size(138, 22)
        Me.txtName11.TabIndex = 106
        '
        'txtAbb10
        '
        Me.txtAbb10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAbb10.Location = New System.Drawing.Point(471, 481)
        Me.txtAbb10.Mask = "AAA"
        Me.txtAbb10.Name = "txtAbb10"
        Me.txtAbb10.Size = New System.Drawing.Size(100, 22)
        Me.txtAbb10.TabIndex = 105
        '
        'txtName10
        '
        Me.txtName10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName10.Location = New System.Drawing.Point(309, 481)
        Me.txtName10.Name = "txtName10"
        Me.txtName10.Size = New System.Drawing.Size(138, 22)
        Me.txtName10.TabIndex = 104
        '
        'txtAbb9
        '
        Me.txtAbb9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAbb9.Location = New System.Drawing.Point(471, 453)
        Me.txtAbb9.Mask = "AAA"
        Me.txtAbb9.Name = "txtAbb9"
        Me.txtAbb9.Size = New System.Drawing.Size(100, 22)
        Me.txtAbb9.TabIndex = 103
        '
        'txtName9
        '
        Me.txtName9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName9.Location = New System.Drawing.Point(309, 453)
        Me.txtName9.Name = "txtName9"
        Me.txtName9.Size = New System.Drawing.Size(138, 22)
        Me.txtName9.TabIndex = 102
        '
        'txtAbb8
        '
        Me.txtAbb8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAbb8.Location = New System.Drawing.Point(471, 425)
        Me.txtAbb8.Mask = "AAA"
        Me.txtAbb8.Name = "txtAbb8"
        Me.txtAbb8.Size = New System.Drawing.Size(100, 22)
        Me.txtAbb8.TabIndex = 101
        '
        'txtName8
        '
        Me.txtName8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName8.Location = New System.Drawing.Point(309, 425)
        Me.txtName8.Name = "txtName8"
        Me.txtName8.Size = New System.Drawing.Size(138, 22)
        Me.txtName8.TabIndex = 100
        '
        'txtAbb7
        '
        Me.txtAbb7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAbb7.Location = New System.Drawing.Point(471, 397)
        Me.txtAbb7.Mask = "AAA"
        Me.txtAbb7.Name = "txtAbb7"
        Me.txtAbb7.Size = New System.Drawing.Size(100, 22)
        Me.txtAbb7.TabIndex = 99
        '
        'txtName7
        '
        Me.txtName7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName7.Location = New System.Drawing.Point(309, 397)
        Me.txtName7.Name = "txtName7"
        Me.txtName7.Size = New System.Drawing.Size(138, 22)
        Me.txtName7.TabIndex = 98
        '
        'txtAbb6
        '
        Me.txtAbb6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAbb6.Location = New System.Drawing.Point(471, 369)
        Me.txtAbb6.Mask = "AAA"
        Me.txtAbb6.Name = "txtAbb6"
        Me.txtAbb6.Size = New System.Drawing.Size(100, 22)
        Me.txtAbb6.TabIndex = 97
        '
        'txtName6
        '
        Me.txtName6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName6.Location = New System.Drawing.Point(309, 369)
        Me.txtName6.Name = "txtName6"
        Me.txtName6.Size = New System.Drawing.Size(138, 22)
        Me.txtName6.TabIndex = 96
        '
        'txtAbb5
        '
        Me.txtAbb5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAbb5.Location = New System.Drawing.Point(471, 341)
        Me.txtAbb5.Mask = "AAA"
        Me.txtAbb5.Name = "txtAbb5"
        Me.txtAbb5.Size = New System.Drawing.Size(100, 22)
        Me.txtAbb5.TabIndex = 95
        '
        'txtName5
        '
        Me.txtName5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName5.Location = New System.Drawing.Point(309, 341)
        Me.txtName5.Name = "txtName5"
        Me.txtName5.Size = New System.Drawing.Size(138, 22)
        Me.txtName5.TabIndex = 94
        '
        'txtAbb4
        '
        Me.txtAbb4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAbb4.Location = New System.Drawing.Point(471, 313)
        Me.txtAbb4.Mask = "AAA"
        Me.txtAbb4.Name = "txtAbb4"
        Me.txtAbb4.Size = New System.Drawing.Size(100, 22)
        Me.txtAbb4.TabIndex = 93
        '
        'txtName4
        '
        Me.txtName4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName4.Location = New System.Drawing.Point(309, 313)
        Me.txtName4.Name = "txtName4"
        Me.txtName4.Size = New System.Drawing.Size(138, 22)
        Me.txtName4.TabIndex = 92
        '
        'txtAbb3
        '
        Me.txtAbb3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAbb3.Location = New System.Drawing.Point(471, 285)
        Me.txtAbb3.Mask = "AAA"
        Me.txtAbb3.Name = "txtAbb3"
        Me.txtAbb3.Size = New System.Drawing.Size(100, 22)
        Me.txtAbb3.TabIndex = 91
        '
        'txtName3
        '
        Me.txtName3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName3.Location = New System.Drawing.Point(309, 285)
        Me.txtName3.Name = "txtName3"
        Me.txtName3.Size = New System.Drawing.Size(138, 22)
        Me.txtName3.TabIndex = 90
        '
        'txtAbb2
        '
        Me.txtAbb2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAbb2.Location = New System.Drawing.Point(471, 257)
        Me.txtAbb2.Mask = "AAA"
        Me.txtAbb2.Name = "txtAbb2"
        Me.txtAbb2.Size = New System.Drawing.Size(100, 22)
        Me.txtAbb2.TabIndex = 89
        '
        'txtName2
        '
        Me.txtName2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName2.Location = New System.Drawing.Point(309, 257)
        Me.txtName2.Name = "txtName2"
        Me.txtName2.Size = New System.Drawing.Size(138, 22)
        Me.txtName2.TabIndex = 88
        '
        'txtAbb1
        '
        Me.txtAbb1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAbb1.Location = New System.Drawing.Point(471, 229)
        Me.txtAbb1.Mask = "AAA"
        Me.txtAbb1.Name = "txtAbb1"
        Me.txtAbb1.Size = New System.Drawing.Size(100, 22)
        Me.txtAbb1.TabIndex = 87
        '
        'txtName1
        '
        Me.txtName1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName1.Location = New System.Drawing.Point(309, 229)
        Me.txtName1.Name = "txtName1"
        Me.txtName1.Size = New System.Drawing.Size(138, 22)
        Me.txtName1.TabIndex = 86
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(468, 210)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 16)
        Me.Label1.TabIndex = 85
        Me.Label1.Text = "Abbreviation"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(309, 210)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(138, 16)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "Name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtNoModPrint
        '
        Me.txtNoModPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoModPrint.Location = New System.Drawing.Point(603, 565)
        Me.txtNoModPrint.Name = "txtNoModPrint"
        Me.txtNoModPrint.Size = New System.Drawing.Size(83, 22)
        Me.txtNoModPrint.TabIndex = 123
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(410, 568)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(187, 16)
        Me.Label4.TabIndex = 124
        Me.Label4.Text = "No Modifier Print Priority"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmMenu_Modifiers
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtNoModPrint)
        Me.Controls.Add(Me.txtPrint12)
        Me.Controls.Add(Me.txtPrint11)
        Me.Controls.Add(Me.txtPrint10)
        Me.Controls.Add(Me.txtPrint9)
        Me.Controls.Add(Me.txtPrint8)
        Me.Controls.Add(Me.txtPrint7)
        Me.Controls.Add(Me.txtPrint6)
        Me.Controls.Add(Me.txtPrint5)
        Me.Controls.Add(Me.txtPrint4)
        Me.Controls.Add(Me.txtPrint3)
        Me.Controls.Add(Me.txtPrint2)
        Me.Controls.Add(Me.txtPrint1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtAbb12)
        Me.Controls.Add(Me.txtName12)
        Me.Controls.Add(Me.txtAbb11)
        Me.Controls.Add(Me.txtName11)
        Me.Controls.Add(Me.txtAbb10)
        Me.Controls.Add(Me.txtName10)
        Me.Controls.Add(Me.txtAbb9)
        Me.Controls.Add(Me.txtName9)
        Me.Controls.Add(Me.txtAbb8)
        Me.Controls.Add(Me.txtName8)
        Me.Controls.Add(Me.txtAbb7)
        Me.Controls.Add(Me.txtName7)
        Me.Controls.Add(Me.txtAbb6)
        Me.Controls.Add(Me.txtName6)
        Me.Controls.Add(Me.txtAbb5)
        Me.Controls.Add(Me.txtName5)
        Me.Controls.Add(Me.txtAbb4)
        Me.Controls.Add(Me.txtName4)
        Me.Controls.Add(Me.txtAbb3)
        Me.Controls.Add(Me.txtName3)
        Me.Controls.Add(Me.txtAbb2)
        Me.Controls.Add(Me.txtName2)
        Me.Controls.Add(Me.txtAbb1)
        Me.Controls.Add(Me.txtName1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmMenu_Modifiers"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modifier Text"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtPrint12 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrint11 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrint10 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrint9 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrint8 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrint7 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrint6 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrint5 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrint4 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrint3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrint2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrint1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAbb12 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtName12 As System.Windows.Forms.TextBox
    Friend WithEvents txtAbb11 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtName11 As System.Windows.Forms.TextBox
    Friend WithEvents txtAbb10 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtName10 As System.Windows.Forms.TextBox
    Friend WithEvents txtAbb9 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtName9 As System.Windows.Forms.TextBox
    Friend WithEvents txtAbb8 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtName8 As System.Windows.Forms.TextBox
    Friend WithEvents txtAbb7 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtName7 As System.Windows.Forms.TextBox
    Friend WithEvents txtAbb6 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtName6 As System.Windows.Forms.TextBox
    Friend WithEvents txtAbb5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtName5 As System.Windows.Forms.TextBox
    Friend WithEvents txtAbb4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtName4 As System.Windows.Forms.TextBox
    Friend WithEvents txtAbb3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtName3 As System.Windows.Forms.TextBox
    Friend WithEvents txtAbb2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtName2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAbb1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtName1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNoModPrint As System.Windows.Forms.TextBox
End Class
