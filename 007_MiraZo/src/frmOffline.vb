Imports MELRATRA
Public Class frmOffline
    Dim mQuery As New MELRATRA.Query(CStr(MELRATRA.Security.returnConnStr("")))

    Public Sub New()
        InitializeComponent()
        ' Must follow InitializeComponent, since theming walks controls that must already exist.
        My.Forms.frmLogin.setFormBackground(Me, True)
        My.Forms.frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmOffline_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'If the offline transactions are already turned on, change the text in the button to disable it 
        If mQuery.GetSetting("offline_credit", "settings_pos", False, "") = "Y" Then
            btnToggle.Text = "Disable Offline"
        Else
            btnToggle.Text = "Enable Offline"
        End If

    End Sub

    Private Sub btnToggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToggle.Click
        'Update the setting in the DB so the transactions get processed offline 
        'FIRST check to see if the setting is already turned on and will just be turned off right now 
        If mQuery.GetSetting("offline_credit", "settings_pos", False, "") = "Y" Then
            ' With no WHERE clause, every row of settings_pos is changed.
            mQuery.NonQuery("UPDATE settings_pos SET offline_credit = 'N'")
            Using frm As New frmDialog("Offline processing of transactions has been turned off.")
                frm.ShowDialog()
            End Using

        Else
            ' Any stored value other than "Y", even empty, counts as off, so this turns it on.
            mQuery.NonQuery("UPDATE settings_pos SET offline_credit = 'Y'")
            Using frm As New frmDialog("Offline processing of transactions has been turned on.")
                frm.ShowDialog()
            End Using

        End If


        'If the offline transactions are turned on, change the text in the button to disable it 
        If mQuery.GetSetting("offline_credit", "settings_pos", False, "") = "Y" Then
            ' The setting is read back after the update, so the caption shows what the database
            ' now holds, not what was written.
            btnToggle.Text = "Turn Offline Off"
        Else
            btnToggle.Text = "Turn Offline On"
        End If

    End Sub
End Class
