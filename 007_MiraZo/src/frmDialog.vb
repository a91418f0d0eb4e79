Public Class frmDialog

    ''' <summary>
    ''' A message box in the program's style: the message and one OK button. Callers show it
    ''' with ShowDialog or, for a message that need not stop them, with Show.
    ''' </summary>
    Public Sub New(ByVal message As String)
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        lblMessage.Text = message
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
