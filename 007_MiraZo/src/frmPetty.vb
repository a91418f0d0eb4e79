Public Class frmPetty

    ''' <summary>
    ''' Asks which way petty cash goes: Pay In returns Yes, Pay Out No, Cancel Cancel.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub btnIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIn.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub btnOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOut.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
