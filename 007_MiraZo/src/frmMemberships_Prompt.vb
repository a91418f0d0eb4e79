Public Class frmMemberships_Prompt

    ''' <summary>
    ''' The memberships menu: look up what a member number holds (frmMemberships_Check) or
    ''' manage the plans and their members (frmMemberships).
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        Using frm As New frmMemberships_Check
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub btnManage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManage.Click
        Using frm As New frmMemberships
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
