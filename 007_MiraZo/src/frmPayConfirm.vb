''' <summary>
''' Puts the amount, formatted as currency for the current culture, and the tender name into one
''' question. It returns Yes or No as the dialog result, so the caller decides whether to take the
''' payment.
''' </summary>
Public Class frmPayConfirm

    ''' <summary>
    ''' Confirms a payment before it is taken: Yes goes on, No stops.
    ''' </summary>
    Public Sub New(ByVal amount As Decimal, ByVal tender As String)
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        lblMessage.Text = "Take " & Format(amount, "c") & " by " & tender & "?"
    End Sub

    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

End Class
