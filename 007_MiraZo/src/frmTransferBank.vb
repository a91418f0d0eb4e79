''' <summary>
''' Moves an employee's open takings, split by tender (cash, credit, check, gift card), to another
''' employee's till or bank. The source employee comes in through the constructor and is kept in
''' mTransferFrom; Button3 sums that employee's open tills_employees rows into the four amount
''' boxes. The transfer button reads those boxes, asks for the receiving employee's password, and
''' then picks the target from formMain.managerID. It finds a till for that employee on this
''' terminal, or falls back to a bank transfer when the setting allows. It hands the amounts to
''' frmTransferBankTo and closes. The boxes must hold numbers before a transfer goes ahead.
''' </summary>
Public Class frmTransferBank
    Dim mQuery As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    Dim mSQL As String
    Dim mTransferFrom As Integer
    Dim mTransferTo As Integer
    Public formLogin As frmLogin
    Public formMain As frmMain
    Dim transferType As String = "T"
    Dim tillID As Integer

    Sub New(ByVal userID As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        ' The employee whose open till rows are summed and transferred from.
        mTransferFrom = userID
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        mSQL = "SELECT SUM(cash_paid), SUM(credit_paid), SUM(check_paid), SUM(giftcard_paid), " + _
        "SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) " + _
        "FROM tills_employees " + _
        "WHERE employee_id = " & mTransferFrom & " " + _
        "AND status = 'O'"
        ' The same query runs once for each column index. Only rows with status 'O' for the source
        ' employee count.
        Dim mTestGross As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim mTestCredit As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim mTestCheck As Decimal = mQuery.SelectDecimal(mSQL, 2)
        Dim mTestGiftcard As Decimal = mQuery.SelectDecimal(mSQL, 3)
        Dim mTestCash As Decimal
        Dim mTestCashTips As Decimal = mQuery.SelectDecimal(mSQL, 4)
        Dim mTestCreditTips As Decimal = mQuery.SelectDecimal(mSQL, 5)
        Dim mTestCheckTips As Decimal = mQuery.SelectDecimal(mSQL, 6)
        Dim mTestGiftcardTips As Decimal = mQuery.SelectDecimal(mSQL, 7)

        ' For example, a cash_paid sum of 100 with credit tips of 5, check tips of 0 and gift card
        ' tips of 2 gives 93 cash. Credit then becomes credit_paid plus 5.
        mTestCash = mTestGross - mTestCreditTips - mTestCheckTips - mTestGiftcardTips
        mTestCredit = mTestCredit + mTestCreditTips
        mTestCheck = mTestCheck + mTestCheckTips
        mTestGiftcard = mTestGiftcard + mTestGiftcardTips

        ' The value is formatted as currency and parsed back to Decimal under the current culture,
        ' so the box gets a plain number such as 93.5 rather than a currency string.
        txtCash.Text = CDec(Format(mTestCash, "c"))
        txtCredit.Text = CDec(Format(mTestCredit, "c"))
        txtCheck.Text = CDec(Format(mTestCheck, "c"))
        txtGiftcard.Text = CDec(Format(mTestGiftcard, "c"))
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransfer.Click
        Dim mCash, mCredit, mCheck, mGiftcard As Decimal
        Try
            ' Text that is empty or not numeric makes CDec throw InvalidCastException. The handler
            ' then shows a message and stops before the password prompt.
            mCash = CDec(txtCash.Text)
            mCredit = CDec(txtCredit.Text)
            mCheck = CDec(txtCheck.Text)
            mGiftcard = CDec(txtGiftcard.Text)
        Catch ex As InvalidCastException
            Dim mAmountDialog As New frmDialog("Enter an amount in every box.")
            Try
                mAmountDialog.ShowDialog()
            Finally
                mAmountDialog.Dispose()
            End Try
            Return
        End Try

        Dim pswdFrm As New frmPassword("Enter the password of the cashier/server to transfer to.", 0, "Main", "", True, "")
        pswdFrm.formMain = formMain
        pswdFrm.formLogin = formLogin
        Try
            ' Any result other than OK, such as a cancel, aborts without transferring.
            If Not pswdFrm.ShowDialog() = DialogResult.OK Then
                Return
            End If
        Finally
            pswdFrm.Dispose()
        End Try

        mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & formMain.managerID
        Dim mUserName As String = mQuery.SelectString(mSQL, 0)

        Dim mTills As New MELRATRA.Tills(MELRATRA.Security.returnConnStr(""))
        tillID = mTills.GetTillUser(formMain.managerID, My.Settings.terminal)
        ' A till ID of 0 means the receiving employee has no till on this terminal. The transfer
        ' then goes to the bank only if the transfer_bank setting is "Y"; otherwise it is refused.
        If tillID = 0 Then
            If mQuery.GetSetting("transfer_bank", "settings_pos", False, "") = "Y" Then
                transferType = "B"
            Else
                Dim mDialog As New frmDialog("No till available to transfer to.  Make sure that employee has access to the till.")
                Try
                    mDialog.ShowDialog()
                Finally
                    mDialog.Dispose()
                End Try
                Exit Sub
            End If
        Else
            transferType = "T"
        End If

        mTransferTo = formMain.managerID

        ' The amounts were read from the boxes before the password prompt; "Input All" fills them.
        Dim bankTo As New frmTransferBankTo(transferType, mTransferFrom, mTransferTo, mCash, mCredit, mCheck, mGiftcard, tillID)
        Try
            bankTo.ShowDialog()
        Finally
            bankTo.Dispose()
        End Try

        ' The form closes after the transfer dialog, whatever that dialog returned.
        Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Tells the caller that no transfer was made.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub
End Class
