<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class callerIdDisplayRow
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbTime = New System.Windows.Forms.Label()
        Me.lbNumber = New System.Windows.Forms.Label()
        Me.lbName = New System.Windows.Forms.Label()
        Me.lblFound = New System.Windows.Forms.Label()
        Me.lblCustomerID = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbTime
        '
        Me.lbTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lbTime.Location = New System.Drawing.Point(3, 3)
        Me.lbTime.Name = "lbTime"
        Me.lbTime.Size = New System.Drawing.Size(110, 40)
        Me.lbTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbNumber
        '
        Me.lbNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lbNumber.Location = New System.Drawing.Point(119, 3)
        Me.lbNumber.Name = "lbNumber"
        Me.lbNumber.Size = New System.Drawing.Size(170, 40)
        Me.lbNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbName
        '
        Me.lbName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lbName.Location = New System.Drawing.Point(295, 3)
        Me.lbName.Name = "lbName"
        Me.lbName.Size = New System.Drawing.Size(280, 40)
        Me.lbName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFound
        '
        Me.lblFound.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblFound.Location = New System.Drawing.Point(581, 3)
        Me.lblFound.Name = "lblFound"
        Me.lblFound.Size = New System.Drawing.Size(176, 40)
        Me.lblFound.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFound.Visible = False
        '
        'lblCustomerID
        '
        Me.lblCustomerID.Name = "lblCustomerID"
        Me.lblCustomerID.Size = New System.Drawing.Size(0, 0)
        Me.lblCustomerID.Visible = False
        '
        'callerIdDisplayRow
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lbTime)
        Me.Controls.Add(Me.lbNumber)
        Me.Controls.Add(Me.lbName)
        Me.Controls.Add(Me.lblFound)
        Me.Controls.Add(Me.lblCustomerID)
        Me.Name = "callerIdDisplayRow"
        Me.Size = New System.Drawing.Size(760, 46)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lbTime As System.Windows.Forms.Label
    Friend WithEvents lbNumber As System.Windows.Forms.Label
    Friend WithEvents lbName As System.Windows.Forms.Label
    Friend WithEvents lblFound As System.Windows.Forms.Label
    Friend WithEvents lblCustomerID As System.Windows.Forms.Label
End Class
