Public Class frmInOrOut

    Public formLogin As frmLogin

    ''' <summary>
    ''' Asks what the time clock is for: Clock In returns Yes, Clock Out No, a manager
    ''' clocking someone in Abort, a manager clocking someone out Cancel, and the Cancel button Retry.
    ''' </summary>
    Public Sub New(ByVal login As frmLogin)
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        formLogin = login
    End Sub

    Private Sub btnIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIn.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub btnOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOut.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub btnMgrIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMgrIn.Click
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub btnMgrOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMgrOut.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

End Class
