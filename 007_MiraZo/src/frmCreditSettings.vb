' Edits the till's card-processing, gift-card and hosted VIP connection settings. Load copies
' values from My.Settings into the text boxes and reads the VIP row from the settings_vip table.
' The save button writes the boxes back to My.Settings, updates settings_vip, persists the
' settings and closes the form. The VIP server, user, password and database columns pass through
' the SQL Server passphrase encrypt and decrypt functions, while every other field lives in
' application settings.
Imports MELRATRA
Public Class frmCreditSettings

    ''' <summary>
    ''' Shared by Load and the save handler; its connection string comes from Security.returnConnStr
    ''' called with an empty argument.
    ''' </summary>
    Dim mQuery As New Query(Security.returnConnStr(""))
    Dim mSQL As String

    ''' <summary>
    ''' Closes without saving, so any edits in the boxes are dropped and My.Settings keeps its
    ''' previous values.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub frmCreditSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtProcessing.Text = My.Settings.credit_processor
        txtPath.Text = My.Settings.pccharge_path
        txtUser.Text = My.Settings.pccharge_user
        txtProcesser.Text = My.Settings.pccharge_proc
        txtMerchant.Text = My.Settings.pccharge_merchant
        txtValuMID.Text = My.Settings.valutec_mid
        txtValuProc.Text = My.Settings.valutec_proc
        txtComm.Text = My.Settings.pccharge_commmethod
        txtIP.Text = My.Settings.pccharge_ip
        txtPort.Text = My.Settings.pccharge_port

        ' Only checks the box when the setting is true; otherwise the box stays as designed, and
        ' the save handler maps that state back to False.
        If My.Settings.online_gc = True Then
            chkOnlineGC.CheckState = CheckState.Checked
        End If
        txtGCDatabase.Text = My.Settings.online_gc_database
        txtGCPassword.Text = My.Settings.online_gc_password
        txtGCServer.Text = My.Settings.online_gc_server
        txtGCUsername.Text = My.Settings.online_gc_username
        txtTerm.Text = My.Settings.ocps_term

        'get VIP settings
        mSQL = "SELECT TOP 1 hosted_vip, CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',hosted_server)), CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',hosted_user)), CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',hosted_pass)), CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',hosted_db)), hosted_location FROM settings_vip"
        ' The same statement is passed with column indexes 0 to 5, which follow the order of the
        ' SELECT list. When hosted_vip is anything other than "Y", the VIP boxes keep their
        ' designer values.
        If mQuery.SelectString(mSQL, 0) = "Y" Then
            chkOnlineVIP.CheckState = CheckState.Checked
            txtVIPServer.Text = mQuery.SelectString(mSQL, 1)
            txtVIPUser.Text = mQuery.SelectString(mSQL, 2)
            txtVIPPass.Text = mQuery.SelectString(mSQL, 3)
            txtVIPDB.Text = mQuery.SelectString(mSQL, 4)
            txtVIPLocation.Text = mQuery.SelectString(mSQL, 5)
        End If

    End Sub

    Private Sub btnTill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTill.Click

        My.Settings.credit_processor = txtProcessing.Text
        My.Settings.pccharge_path = txtPath.Text
        My.Settings.pccharge_user = txtUser.Text
        My.Settings.pccharge_proc = txtProcesser.Text
        My.Settings.pccharge_merchant = txtMerchant.Text
        My.Settings.valutec_proc = txtValuProc.Text
        My.Settings.valutec_mid = txtValuMID.Text
        My.Settings.pccharge_commmethod = txtComm.Text
        My.Settings.pccharge_ip = txtIP.Text
        My.Settings.pccharge_port = txtPort.Text

        ' Maps the check box back to a Boolean so that Load can restore it next time.
        If chkOnlineGC.CheckState = CheckState.Checked Then
            My.Settings.online_gc = True
        Else
            My.Settings.online_gc = False
        End If
        My.Settings.online_gc_database = txtGCDatabase.Text
        My.Settings.online_gc_password = txtGCPassword.Text
        My.Settings.online_gc_server = txtGCServer.Text
        My.Settings.online_gc_username = txtGCUsername.Text
        My.Settings.ocps_term = txtTerm.Text

        ' The UPDATE has no WHERE clause, so it changes every row of settings_vip, while Load
        ' reads only TOP 1. Turning VIP off sets only the flag and leaves the stored connection
        ' values unchanged.
        If chkOnlineVIP.CheckState = CheckState.Checked Then
            mSQL = "UPDATE settings_vip SET hosted_vip = 'Y', hosted_server = ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & mQuery.EscapeString(txtVIPServer.Text) & "'), hosted_user = ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & mQuery.EscapeString(txtVIPUser.Text) & "'), hosted_pass = ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & mQuery.EscapeString(txtVIPPass.Text) & "'), hosted_db = ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & mQuery.EscapeString(txtVIPDB.Text) & "'), hosted_location = '" & mQuery.EscapeString(txtVIPLocation.Text) & "'"
            mQuery.NonQuery(mSQL)
        Else
            mSQL = "UPDATE settings_vip SET hosted_vip = 'N'"
            mQuery.NonQuery(mSQL)
        End If

        ' Persists the My.Settings changes so they are still there on the next start.
        My.Settings.Save()

        Me.Close()
    End Sub


    ''' <summary>
    ''' Wired to the Click event of only five of the boxes. The keyboard form is shown modally with
    ''' the clicked box, and it is disposed in Finally because a form shown with ShowDialog is not
    ''' disposed when it closes.
    ''' </summary>
    Private Sub txtEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMerchant.Click, txtPath.Click, txtProcesser.Click, txtProcessing.Click, txtUser.Click
        If My.Settings.onscreen_keyboard = True Then
            Dim objOSK As New frmKeyboard
            objOSK.textBox = DirectCast(sender, TextBox)
            Try
                objOSK.ShowDialog()
            Finally
                objOSK.Dispose()
            End Try

        End If
    End Sub


End Class
