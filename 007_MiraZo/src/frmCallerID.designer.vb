<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCallerID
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
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.panLine4 = New MiraZo.callerIdDisplayRow()
        Me.panLine3 = New MiraZo.callerIdDisplayRow()
        Me.panLine2 = New MiraZo.callerIdDisplayRow()
        Me.panLine1 = New MiraZo.callerIdDisplayRow()
        Me.panLine8 = New MiraZo.callerIdDisplayRow()
        Me.panLine7 = New MiraZo.callerIdDisplayRow()
        Me.panLine6 = New MiraZo.callerIdDisplayRow()
        Me.panLine5 = New MiraZo.callerIdDisplayRow()
        Me.SuspendLayout()
        '
        'Label94
        '
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Label94.Location = New System.Drawing.Point(12, 9)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(760, 40)
        Me.Label94.TabIndex = 11
        Me.Label94.Text = "Caller ID"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.BackgroundImage = My.Resources.Resources.menu_red
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(12, 468)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 75)
        Me.Button2.TabIndex = 18
        Me.Button2.Text = "Close"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'panLine4
        '
        Me.panLine4.BackColor = System.Drawing.Color.White
        Me.panLine4.Line = 0
        Me.panLine4.Location = New System.Drawing.Point(12, 208)
        Me.panLine4.Name = "panLine4"
        Me.panLine4.Size = New System.Drawing.Size(760, 46)
        Me.panLine4.TabIndex = 22
        '
        'panLine3
        '
        Me.panLine3.BackColor = System.Drawing.Color.White
        Me.panLine3.Line = 0
        Me.panLine3.Location = New System.Drawing.Point(12, 156)
        Me.panLine3.Name = "panLine3"
        Me.panLine3.Size = New System.Drawing.Size(760, 46)
        Me.panLine3.TabIndex = 21
        '
        'panLine2
        '
        Me.panLine2.BackColor = System.Drawing.Color.White
        Me.panLine2.Line = 0
        Me.panLine2.Location = New System.Drawing.Point(12, 104)
        Me.panLine2.Name = "panLine2"
        Me.panLine2.Size = New System.Drawing.Size(760, 46)
        Me.panLine2.TabIndex = 20
        '
        'panLine1
        '
        Me.panLine1.BackColor = System.Drawing.Color.White
        Me.panLine1.Line = 0
        Me.panLine1.Location = New System.Drawing.Point(12, 52)
        Me.panLine1.Name = "panLine1"
        Me.panLine1.Size = New System.Drawing.Size(760, 46)
        Me.panLine1.TabIndex = 19
        '
        'panLine8
        '
        Me.panLine8.BackColor = System.Drawing.Color.White
        Me.panLine8.Line = 0
        Me.panLine8.Location = New System.Drawing.Point(12, 416)
        Me.panLine8.Name = "panLine8"
        Me.panLine8.Size = New System.Drawing.Size(760, 46)
        Me.panLine8.TabIndex = 26
        '
        'panLine7
        '
        Me.panLine7.BackColor = System.Drawing.Color.White
        Me.panLine7.Line = 0
        Me.panLine7.Location = New System.Drawing.Point(12, 364)
        Me.panLine7.Name = "panLine7"
        Me.panLine7.Size = New System.Drawing.Size(760, 46)
        Me.panLine7.TabIndex = 25
        '
        'panLine6
        '
        Me.panLine6.BackColor = System.Drawing.Color.White
        Me.panLine6.Line = 0
        Me.panLine6.Location = New System.Drawing.Point(12, 312)
        Me.panLine6.Name = "panLine6"
        Me.panLine6.Size = New System.Drawing.Size(760, 46)
        Me.panLine6.TabIndex = 24
        '
        'panLine5
        '
        Me.panLine5.BackColor = System.Drawing.Color.White
        Me.panLine5.Line = 0
        Me.panLine5.Location = New System.Drawing.Point(12, 260)
        Me.panLine5.Name = "panLine5"
        Me.panLine5.Size = New System.Drawing.Size(760, 46)
        Me.panLine5.TabIndex = 23
        '
        'frmCallerID
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 555)
        Me.Controls.Add(Me.panLine8)
        Me.Controls.Add(Me.panLine7)
        Me.Controls.Add(Me.panLine6)
        Me.Controls.Add(Me.panLine5)
        Me.Controls.Add(Me.panLine4)
        Me.Controls.Add(Me.panLine3)
        Me.Controls.Add(Me.panLine2)
        Me.Controls.Add(Me.panLine1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label94)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCallerID"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Caller ID Selection"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents panLine1 As MiraZo.callerIdDisplayRow
    Friend WithEvents panLine2 As MiraZo.callerIdDisplayRow
    Friend WithEvents panLine3 As MiraZo.callerIdDisplayRow
    Friend WithEvents panLine4 As MiraZo.callerIdDisplayRow
    Friend WithEvents panLine8 As MiraZo.callerIdDisplayRow
    Friend WithEvents panLine7 As MiraZo.callerIdDisplayRow
    Friend WithEvents panLine6 As MiraZo.callerIdDisplayRow
    Friend WithEvents panLine5 As MiraZo.callerIdDisplayRow
End Class
