Public Class frmConfirm

    ''' <summary>
    ''' Asks a question: Yes and No return DialogResult.Yes and No. A caller that names its own
    ''' two choices (yesText, noText, such as "For Here" and "To Go") also gets a Cancel button,
    ''' which returns Cancel. important shows the message in red.
    ''' </summary>
    Public Sub New(ByVal message As String, Optional ByVal important As Boolean = False, Optional ByVal yesText As String = "", Optional ByVal noText As String = "")
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        lblMessage.Text = message
        If important Then lblMessage.ForeColor = Color.Red
        If yesText <> "" Then btnYes.Text = yesText
        If noText <> "" Then btnNo.Text = noText
        btnCancel.Visible = (yesText <> "" Or noText <> "")
    End Sub

    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
