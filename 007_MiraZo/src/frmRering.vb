Public Class frmRering

    ''' <summary>
    ''' Asks where a re-rung order goes: Check Out returns Yes, Place On Table No (only when
    ''' a table is known), Cancel Cancel.
    ''' </summary>
    Public Sub New(ByVal tableID As Integer)
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        If tableID = 0 Then
            lblMessage.Text = "Check out the re-rung order now?"
            btnTable.Visible = False
        Else
            lblMessage.Text = "Check out the re-rung order now, or place it on its table?"
        End If
    End Sub

    Private Sub btnCheckout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckout.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub btnTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTable.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
