Imports MELRATRA

Public Class frmTransferBankTo

    Private mType As String
    Private mFrom, mTo, mTillID As Integer
    Private mCash, mCredit, mCheck, mGiftcard As Decimal
    Private mTills As New Tills(Security.returnConnStr(""))
    Private mSlip As String

    ''' <summary>
    ''' Shows a funds transfer out of one employee's personal bank and, on Transfer, records it:
    ''' the amounts leave the giver's bank and join the receiver's till (transferType "T", tillID)
    ''' or personal bank ("B"); the transfer slip is printed at the station printer.
    ''' </summary>
    Public Sub New(ByVal transferType As String, ByVal transferFrom As Integer, ByVal transferTo As Integer, ByVal cash As Decimal, _
                   ByVal credit As Decimal, ByVal check As Decimal, ByVal giftcard As Decimal, ByVal tillID As Integer)
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        mType = transferType
        mFrom = transferFrom
        mTo = transferTo
        mCash = cash
        mCredit = credit
        mCheck = check
        mGiftcard = giftcard
        mTillID = tillID
        ' The slip's own lines, without its printer codes, tell what is about to move.
        mSlip = mTills.TransferReport(My.Settings.terminal, mType, mFrom, mTo, mCash, mCredit, mCheck, mGiftcard, mTillID)
        lblTransfer.Text = System.Text.RegularExpressions.Regex.Replace(mSlip, Chr(27) & "\|\d*[a-z]?[A-Z]", "")
    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        mTills.AddEmployeeTill(My.Settings.terminal, mFrom, -mCash, -mCredit, -mCheck, -mGiftcard, 0, 0, 0, 0, 0)
        If mType = "T" Then
            mTills.AddTill(mTillID, My.Settings.terminal, mTo, mCash, mCredit, mCheck, mGiftcard, 0, 0, 0, 0, 0)
        Else
            mTills.AddEmployeeTill(My.Settings.terminal, mTo, mCash, mCredit, mCheck, mGiftcard, 0, 0, 0, 0, 0)
        End If
        Dim printers As New Printer(Security.returnConnStr(""))
        printers.Print(My.Settings.station_printer, mSlip, My.Settings.terminal, "", "N", 0)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
