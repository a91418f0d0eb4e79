Public Class frmChange

    ''' <summary>
    ''' Shows the change due to the customer once a cash payment closes the order.
    ''' </summary>
    Public Sub New(ByVal change As Decimal)
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        lblChange.Text = Format(change, "c")
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
