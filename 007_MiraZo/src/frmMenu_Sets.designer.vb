<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu_Sets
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
        Me.lbxItems = New System.Windows.Forms.ListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbxOptionsets = New System.Windows.Forms.CheckedListBox()
        Me.cmbCategory = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbxTypesets = New System.Windows.Forms.CheckedListBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbxTimeSets = New System.Windows.Forms.CheckedListBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbxRecommended = New System.Windows.Forms.CheckedListBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lbxCounterSets = New System.Windows.Forms.CheckedListBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbxItems
        '
        Me.lbxItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbxItems.FormattingEnabled = True
        Me.lbxItems.ItemHeight = 24
        Me.lbxItems.Location = New System.Drawing.Point(12, 108)
        Me.lbxItems.Name = "lbxItems"
        Me.lbxItems.Size = New System.Drawing.Size(292, 604)
        Me.lbxItems.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(12, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(992, 33)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Add A Modifier Set To A Menu Item"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbxOptionsets
        '
        Me.lbxOptionsets.CheckOnClick = True
        Me.lbxOptionsets.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lbxOptionsets.FormattingEnabled = True
        Me.lbxOptionsets.Location = New System.Drawing.Point(310, 108)
        Me.lbxOptionsets.Name = "lbxOptionsets"
        Me.lbxOptionsets.Size = New System.Drawing.Size(344, 148)
        Me.lbxOptionsets.TabIndex = 22
        '
        'cmbCategory
        '
        Me.cmbCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.cmbCategory.FormattingEnabled = True
        Me.cmbCategory.Location = New System.Drawing.Point(12, 60)
        Me.cmbCategory.Name = "cmbCategory"
        Me.cmbCategory.Size = New System.Drawing.Size(292, 32)
        Me.cmbCategory.TabIndex = 25
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(310, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(344, 33)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "OptionSets"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(660, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(344, 33)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "TypeSets"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbxTypesets
        '
        Me.lbxTypesets.CheckOnClick = True
        Me.lbxTypesets.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lbxTypesets.FormattingEnabled = True
        Me.lbxTypesets.Location = New System.Drawing.Point(660, 108)
        Me.lbxTypesets.Name = "lbxTypesets"
        Me.lbxTypesets.Size = New System.Drawing.Size(344, 148)
        Me.lbxTypesets.TabIndex = 27
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(655, 259)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(349, 33)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "TimeSets"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbxTimeSets
        '
        Me.lbxTimeSets.CheckOnClick = True
        Me.lbxTimeSets.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lbxTimeSets.FormattingEnabled = True
        Me.lbxTimeSets.Location = New System.Drawing.Point(660, 295)
        Me.lbxTimeSets.Name = "lbxTimeSets"
        Me.lbxTimeSets.Size = New System.Drawing.Size(344, 148)
        Me.lbxTimeSets.TabIndex = 31
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(305, 470)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(349, 33)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "Recommended Item Sets"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbxRecommended
        '
        Me.lbxRecommended.CheckOnClick = True
        Me.lbxRecommended.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lbxRecommended.FormattingEnabled = True
        Me.lbxRecommended.Location = New System.Drawing.Point(310, 506)
        Me.lbxRecommended.Name = "lbxRecommended"
        Me.lbxRecommended.Size = New System.Drawing.Size(344, 148)
        Me.lbxRecommended.TabIndex = 33
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(305, 259)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(349, 33)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "Counter Sets"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbxCounterSets
        '
        Me.lbxCounterSets.CheckOnClick = True
        Me.lbxCounterSets.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lbxCounterSets.FormattingEnabled = True
        Me.lbxCounterSets.Location = New System.Drawing.Point(310, 295)
        Me.lbxCounterSets.Name = "lbxCounterSets"
        Me.lbxCounterSets.Size = New System.Drawing.Size(344, 148)
        Me.lbxCounterSets.TabIndex = 35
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
        Me.Button1.TabIndex = 24
        Me.Button1.Tag = "btnColorGreen"
        Me.Button1.Text = "Done"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'frmMenu_Sets
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lbxCounterSets)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lbxRecommended)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lbxTimeSets)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbxTypesets)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbCategory)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lbxOptionsets)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lbxItems)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmMenu_Sets"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Item Optionsets"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbxItems As System.Windows.Forms.ListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbxOptionsets As System.Windows.Forms.CheckedListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmbCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbxTypesets As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbxTimeSets As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbxRecommended As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbxCounterSets As System.Windows.Forms.CheckedListBox
End Class
