Imports System.Data.SqlClient
Imports MELRATRA

Public Class frmGiftcard_Process

    ''' <summary>
    ''' The caller must set this before Accept. formMain gives the user and manager IDs for the card
    ''' transaction, and formCheckout receives the payment.
    ''' </summary>
    Public formMain As frmMain
    Public formCheckout As frmCheckout
    Private mAmount As Decimal
    Private mOrderID As Integer
    Private mTicketID As Integer
    ''' <summary>
    ''' The cart is created with the form, before the body of New runs, on the main connection
    ''' string. Card debits and the orders_gc_trans link therefore share one database.
    ''' </summary>
    Private mCart As New Cart(Security.returnConnStr(""))

    ''' <summary>
    ''' Pays part of the order from an active giftcard: the amount is taken off the card at once
    ''' (orders_gc_trans keeps the transaction for a void), and formCheckout's paid, giftcard_paid
    ''' and balance take the payment. A card without enough balance is refused.
    ''' </summary>
    Public Sub New(ByVal amount As Decimal, ByVal orderID As Integer, ByVal ticketID As Integer)
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        mAmount = amount
        mOrderID = orderID
        mTicketID = ticketID
        lblAmount.Text = Format(amount, "c")
    End Sub

    Private Sub frmGiftcard_Process_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Makes Enter in the number box act as Accept.
        AcceptButton = btnAccept
    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        ' A swiped card brings its track sentinels; they are not part of the number.
        Dim number As String = txtNumber.Text.Replace("%", "").Replace(";", "").Replace("?", "").Trim
        ' A number that is blank once the swipe characters and spaces are stripped is ignored.
        If number = "" Then Exit Sub
        Dim giftcardID As Integer = 0
        Dim active As String = ""
        Dim cardBalance As Decimal = 0
        ' The stored card numbers are decrypted inside the query and compared with the entry. Only
        ' the first row read is used.
        Dim sel As String = "SELECT giftcard_id, active, balance FROM giftcards WHERE CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',giftcard_num)) = @number"
        Try
            Using c As New SqlConnection(Security.returnConnStr(""))
                Using com As New SqlCommand(sel, c)
                    ' Size -1 makes the parameter varchar(max), matching the CONVERT target in the
                    ' query.
                    com.Parameters.Add("@number", SqlDbType.VarChar, -1).Value = number
                    c.Open()
                    Using r As SqlDataReader = com.ExecuteReader()
                        If r.Read() Then
                            giftcardID = CInt(r.GetValue(0))
                            active = If(r.IsDBNull(1), "", CStr(r.GetValue(1)))
                            cardBalance = If(r.IsDBNull(2), 0D, CDec(r.GetValue(2)))
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' On a database error the ID stays 0, which leads to the not found message.
            ErrorLog.AppEventLog(ex, sel)
        End Try

        Dim refusal As String = ""
        ' A missing card and a card whose active flag is anything but "Y", including NULL, both
        ' get the not found message.
        If giftcardID = 0 Or active <> "Y" Then
            refusal = "Giftcard not found."
        ElseIf cardBalance < mAmount Then
            refusal = "Insufficient balance." & vbCrLf & "Balance: " & Format(cardBalance, "c")
        End If
        If refusal <> "" Then
            Using d As New frmDialog(refusal)
                d.ShowDialog()
            End Using
            Exit Sub
        End If

        ' Passing minus the amount debits the card, so the card is charged before the payment is
        ' recorded. The result is converted to the transaction ID that RecordPayment stores.
        Dim transID As Integer = CInt(mCart.GiftcardAdd(giftcardID, -mAmount, formMain._UserID, formMain.managerID, 0))
        RecordPayment(transID)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Links the giftcard transaction to the order's ticket and applies the payment to the
    ''' checkout, as a giftcard payment without processing is applied.
    ''' </summary>
    Private Sub RecordPayment(ByVal transID As Integer)
        ' If this insert fails the error is only logged, and the checkout still takes the payment
        ' below.
        Try
            Using c As New SqlConnection(Security.returnConnStr(""))
                Using com As New SqlCommand("INSERT INTO orders_gc_trans (order_id, ticket, trans_id) VALUES (@order, @ticket, @trans)", c)
                    com.Parameters.AddWithValue("@order", mOrderID)
                    com.Parameters.AddWithValue("@ticket", mTicketID)
                    com.Parameters.AddWithValue("@trans", transID)
                    c.Open()
                    com.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, "")
        End Try
        formCheckout.giftcard_paid += mAmount
        formCheckout.paid += mAmount
        ' The cap uses the balance before it is reduced. A balance of 50, an earlier giftcard_paid
        ' of 0 and a charge of 20 give giftcard_paid 20 with no cap, and balance 30.
        If formCheckout.giftcard_paid > formCheckout.balance Then formCheckout.giftcard_paid = formCheckout.balance
        formCheckout.balance -= mAmount
    End Sub

    Private Sub txtEnterNum(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumber.Click
        If My.Settings.onscreen_keyboard = True Then
            Using frmN As New frmNumPad("", False, False)
                frmN.textBox = sender
                frmN.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
