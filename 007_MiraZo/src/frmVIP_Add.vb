''' <summary>
''' Registers a VIP card number and links it to one customer. The constructor shows the customer's
''' name and keeps the customer ID. Accept cleans the entered number and checks that no card with it
''' exists. It then inserts the card, reads back its new ID and stores that ID on the customer row.
''' A timer keeps focus on the number box until manual entry is chosen.
''' </summary>
Public Class frmVIP_Add
    Private mSQL As String
    Private mQuery As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    Public formMain As frmMain
    Private mCart As New MELRATRA.Cart(MELRATRA.Security.returnConnStr(""))
    Dim mCustomerID As Integer
    Private Sub frmGiftcard_Add_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AcceptButton = btnAccept
    End Sub

    Public Sub New(ByVal customerID As Integer)
        InitializeComponent()
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)

        ' First and last names are decrypted in the query and joined with a space; column 0 of the
        ' single result becomes the label.
        mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id = " & customerID
        lblCustomer.Text = "Customer: " & mQuery.SelectString(mSQL, 0)

        ' Kept for btnAccept_Click, which attaches the new card to this customer.
        mCustomerID = customerID
    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        If txtNumber.Text <> "" Then

            Dim number As String
            number = txtNumber.Text
            ' Every %, ; and ? is removed before lookup and storage, so "%1234?" becomes "1234".
            number = number.Replace("%", "")
            number = number.Replace(";", "")
            number = number.Replace("?", "")

            mSQL = "SELECT null FROM customers_vip WHERE card_num = '" & mQuery.EscapeString(number) & "'"
            ' Zero rows means the number is unused; otherwise the card is refused and the form
            ' stays open.
            If mQuery.NumRows(mSQL) = 0 Then

                mSQL = "INSERT INTO customers_vip (card_num) VALUES ('" & mQuery.EscapeString(number) & "')"
                mQuery.NonQuery(mSQL)

                'Attach it to the Customer
                mSQL = "SELECT vip_card_id FROM customers_vip WHERE card_num = '" & mQuery.EscapeString(number) & "'"
                ' The ID is looked up by card number straight after the insert, relying on the
                ' existence check above to make this number new.
                mSQL = "UPDATE customers SET vip_card_id = " & mQuery.SelectInteger(mSQL, 0) & " WHERE customer_id = " & mCustomerID
                mQuery.NonQuery(mSQL)

                Using frmDialog As New frmDialog("The VIP Card has been added to the customer.")
                    frmDialog.ShowDialog()
                End Using

            Else
                Using frmDialog As New frmDialog("This VIP Card is already active.")
                    frmDialog.ShowDialog()
                End Using
                ' Returning here skips DialogResult, so the user can enter a different number.
                Return
            End If
            'Finally
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

            End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub tmrSwipe_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSwipe.Tick
        ' Refocusing on each tick makes swiped input land in txtNumber; the manual button stops
        ' the timer.
        If txtNumber.Focused = False Then
            txtNumber.Focus()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManual.Click
        tmrSwipe.Enabled = False
        pnlSwipe.Visible = False
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtEnterNum(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumber.Click
        ' With this setting on, clicking the box opens a number pad bound to it.
        If My.Settings.onscreen_keyboard = True Then
            Using input As New frmNumPad("", False, False)
                input.textBox = sender
                input.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub Button2_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
