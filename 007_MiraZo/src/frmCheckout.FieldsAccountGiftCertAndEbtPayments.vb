' Runs the checkout form's charge-to-account, gift certificate and EBT tenders, plus its cancel
' and tables buttons. The tender handlers read an amount from txtInput, check it against the
' amount due or the EBT total, add it to the per-tender totals and to paid, lower balance, and
' call CheckBalance. Charging to an account first confirms reversing any earlier payments and
' opens the account dialog. It then closes pending gift card transactions, creates and activates
' the invoice, adds balance to the account, stores and prints the receipt, and closes the order,
' any bar tab and, where configured, the table. The tender fields below carry the payment state
' from the tender buttons into the receipt and order records.
Imports System.Data.SqlClient
Imports MELRATRA
Partial Public Class frmCheckout
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passed to ShowItems on each tender so the item list is redrawn with this prefix.
    ''' </summary>
    Dim prefix As String = "menu_"
    Dim myConnString As String = CStr(MELRATRA.Security.returnConnStr(""))
    ''' <summary>
    ''' Replaced with a fresh connection each time the account charge reads gift card rows.
    ''' </summary>
    Dim conn As New SqlConnection(myConnString)
    Dim Query As New Query(myConnString)
    Dim mQuery As New Query(myConnString)
    Dim Cart As New Cart(myConnString)
    Public Order As New Orders(myConnString)
    Dim Printers As New Printer(myConnString)
    Dim Till As New Tills(myConnString)
    Dim User As New User(myConnString)
    ''' <summary>
    ''' Running sum of every tender taken on this form; each tender also adds to its own total
    ''' below.
    ''' </summary>
    Public paid As Decimal = 0
    Dim cash_paid As Decimal = 0
    Dim credit_paid As Decimal = 0
    Dim ebt_paid As Decimal = 0
    Dim giftcert_paid As Decimal = 0
    Public giftcard_paid As Decimal = 0
    Dim check_paid As Decimal = 0
    ''' <summary>
    ''' Ten slots, indexes 0 through 9.
    ''' </summary>
    Public receiptK(9) As String
    ''' <summary>
    ''' Used as the ticket filter in the pending_order, orders_lookup and EBT tax queries.
    ''' </summary>
    Dim ticketID As Integer = 1
    Dim response% = 0
    Dim gratuity As Boolean = False
    Public logTill As Boolean = False
    Dim serverID As Integer = 0

    Dim Time As New Time
    Dim giftcardRedeemed As Decimal = 0
    Public tipsTemp As Decimal = 0
    Dim Tracks As Integer = 0
    Dim QuestCount As Integer = 0
    ''' <summary>
    ''' Cumulative share of EBT tax waived across all EBT tenders; subtracted from the displayed tax
    ''' and recorded on the order.
    ''' </summary>
    Dim ebtTaxRemoved As Decimal = 0

    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Cash, credit, check and gift card totals raise this prompt; EBT and gift certificate
        ' totals are not checked.
        If cash_paid > 0 Or credit_paid > 0 Or check_paid > 0 Or giftcard_paid > 0 Then
            Dim COF As New frmConfirm("Full balance of order must be applied to account.  If you choose to continue, any payment made to this transaction will be reversed (including credit card payments).", True, "", "")
            Try
                If COF.ShowDialog() = Windows.Forms.DialogResult.Yes Then
                    ' Only a Yes answer clears prior payments; any other answer leaves them and
                    ' aborts the account charge.
                    ClearPayment()
                Else
                    Exit Sub
                End If
            Finally
                COF.Dispose()
            End Try
        End If

        Dim fAccount As New frmAccount
        fAccount.formCheckout = Me
        fAccount.formMain = formMain
        Try
            ' Anything but OK from the account dialog returns before any database change.
            If fAccount.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        Finally
            fAccount.Dispose()
        End Try

        'If there are giftcards in the order, mark them as sold
        SQL = "SELECT giftcard_id, unique_id, giftcard_value FROM pending_order WHERE giftcard_id <> 0 AND id = " & orderID & " AND ticket = " & ticketID
        ' Each gift card line sold on this order and ticket is closed out before the invoice is
        ' created.
        Try
            conn = New SqlConnection(myConnString)
            conn.Open()
            myCommand = New SqlCommand(SQL, conn)
            myReader = myCommand.ExecuteReader()
            Do While myReader.Read()
                If Query.GetSetting("valutec", "settings_pos", False, "") = "Y" Then
                    ' With the Valutec setting on, rows whose giftcard_id is 1 must pass
                    ' activation; cancelling releases the reader and connection and returns, so no
                    ' invoice is created.
                    If myReader.GetValue(0) = 1 Then
                        Dim fAct As New frmGiftcard_Valutec_Activate(myReader.GetDecimal(2), orderID, ticketID, formMain._UserID)
                        fAct.formCheckout = Me
                        fAct.formMain = formMain
                        Try
                            If fAct.ShowDialog() = Windows.Forms.DialogResult.OK Then

                            Else
                                myReader.Close()
                                myCommand.Dispose()
                                conn.Close()
                                conn.Dispose()
                                Exit Sub
                            End If
                        Finally
                            fAct.Dispose()
                        End Try
                    End If
                End If
                If Not myReader.IsDBNull(0) Then
                    If My.Settings.online_gc = True Then
                        ' These locals shadow the form's connection string, Query and Cart inside
                        ' this branch, so the update and balance recalculation run against the
                        ' online gift card database.
                        Dim myConnString As String = "server=" & My.Settings.online_gc_server & ";username=" & My.Settings.online_gc_username & ";password=" & My.Settings.online_gc_password & ";database=" & My.Settings.online_gc_database
                        Dim Query As New AlviNia.Query(myConnString)
                        Dim Cart As New AlviNia.Cart(myConnString)

                        ' Status 'C' marks the card's transaction closed, then the card balance is
                        ' recalculated from its transactions.
                        SQL = "UPDATE giftcards_trans SET status = 'C' WHERE giftcard_id = " & myReader.GetValue(0) & " AND unique_id = " & myReader.GetValue(1)
                        Query.NonQuery(SQL)

                        Cart.UpdateGiftcardBalance(myReader.GetValue(0))
                    Else


                        'Change status of giftcard trans to closed
                        SQL = "UPDATE giftcards_trans SET status = 'C' WHERE giftcard_id = " & myReader.GetValue(0) & " AND unique_id = " & myReader.GetValue(1)
                        Query.NonQuery(SQL)

                        Cart.UpdateGiftcardBalance(myReader.GetValue(0))
                    End If
                End If
            Loop
            myReader.Close()
            myCommand.Dispose()
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
            ' A failure is logged with the last SQL, and the order is still created afterwards.
            ErrorLog.AppEventLog(ex, SQL)
            conn.Dispose()
        End Try

        ' A new invoice number is drawn for this terminal before the order rows are written under
        ' it.
        Dim myinvoiceID As Integer = Order.CreateInvoiceID(My.Settings.terminal)
        Order.CreateOrder(orderID, myinvoiceID, formMain._UserID, 1, 0, 0, 0, 0, 0, 0, formMain._Method, My.Settings.terminal, response, ticketID, 0, serverID, formMain.numGuests, tableID, "", depositRedeemed, gratuityAmt, vipCarDID, ebtTaxRemoved, "")

        SendKitchen(myinvoiceID)

        ' The order and its tax rows are set to status 'A' once created.
        SQL = "UPDATE orders SET status = 'A' WHERE invoice_id = " & myinvoiceID
        Query.NonQuery(SQL)

        SQL = "UPDATE orders_taxes SET status = 'A' WHERE invoice_id = " & myinvoiceID
        Query.NonQuery(SQL)

        ' Links the invoice to the account chosen in the account dialog.
        SQL = "INSERT INTO accounts_order2account (account_id, invoice_id) VALUES (" & mAccountID & "," & myinvoiceID & ")"
        Query.NonQuery(SQL)

        'Update account balance
        SQL = "UPDATE accounts SET account_balance = (account_balance + " & balance & ") WHERE account_id = " & mAccountID
        ' The remaining amount due is charged to the account; with a balance of 25.00 an account
        ' at 100.00 becomes 125.00.
        Query.NonQuery(SQL)

        ' The receipt is built from the tender totals gathered on this form, so it reflects any
        ' tenders taken before the account charge.
        receiptR = Order.CreateRegisterReceipt(chars, orderID, cash_paid, credit_paid, check_paid, giftcardRedeemed, giftcert_paid, ebt_paid, balance, formMain._Method, 1, myinvoiceID, My.Settings.terminal, 0, ticketID, tableID, False, depositRedeemed, gc_remaining) & vbNewLine
        ' The receipt text is escaped because it is embedded in a quoted SQL literal.
        SQL = "INSERT INTO orders_receipts (invoice_id, receiptR) VALUES('" & myinvoiceID & "','" & Query.EscapeString(receiptR) & "')"
        Query.NonQuery(SQL)

        '''''''''''''''''''''''
        'Send receipt to customer
        PrintCustomerReceipt()

        ''''''''''''''''''''''
        'Close the order on the lookup table
        SQL = "UPDATE orders_lookup SET status='C' WHERE order_id = '" & orderID & "' AND ticket_id = '" & ticketID & "'"
        Query.NonQuery(SQL)

        ' The assigned server, when set, takes precedence over the logged-in user as the closing
        ' employee.
        If serverID <> 0 Then
            Order.CloseOrder(orderID, serverID, ticketID, myinvoiceID)
        Else

            Order.CloseOrder(orderID, formMain._UserID, ticketID, myinvoiceID)
        End If

        'now, we need to check to see if the order was assigned to a running tab.
        If formMain._Method = "B" Then
            ' Tab orders keep the tab open with an updated grand total while items remain open,
            ' and close the tab otherwise.
            If formMain._TabID <> 0 Then
                SQL = "SELECT COUNT(*) AS items FROM pending_order WHERE id = '" & orderID & "' AND status = 'O'"
                If Query.SelectInteger(SQL, 0) > 0 Then
                    SQL = "UPDATE orders_tabs SET total = '" & Cart.GetGrandTotal(orderID, formMain.cartItems, formMain.cartOptions, 0) & "' WHERE tab_id = '" & formMain._TabID & "'"
                    Query.NonQuery(SQL)
                Else
                    SQL = "UPDATE orders_tabs SET status='C' where tab_id = '" & formMain._TabID & "'"
                    Query.NonQuery(SQL)
                End If
            End If
        End If
        Dim dObj As New frmDialog("Saved to account.")
        Try
            'Pole display change
            If My.Settings.pole_display Then
                Try
                    formMain.formLogin.tmrDemo.Enabled = True
                    VFDDisplay.Clear()
                    VFDDisplay.WriteMessage("Change", Format(Math.Abs(balance), "c"))
                Catch

                End Try
            End If
            dObj.ShowDialog()
        Finally
            dObj.Dispose()
            If My.Settings.pole_display Then
                ' Runs after the dialog closes, whether or not it was shown without error.
                formMain.tmrChange.Enabled = True
            End If
        End Try


        ' SelectInteger returns 0 when no row matches, so a nonzero itemID means another order on
        ' this table still has open items and the table is left as it is.
        SQL = "SELECT itemID FROM pending_order WHERE id IN (SELECT order_id FROM tables_orders WHERE table_id = '" & tableID & "') AND status = 'O' "
        If Query.SelectInteger(SQL, 0) <> 0 Then
            formMain.PopulateTables()
            formMain.pnlTickets.Visible = False
            formMain.pnlOrderType.Visible = True
            formMain.readyDate = ""
            formMain.orderID = 0
            formMain.BringToFront()
            Me.Close()
        Else
            SQL = "SELECT reset_table FROM settings_pos"
            ' With reset_table set to 'Y', the table is freed: status and server cleared, server
            ' assignments removed, a closing time row written and its order links deleted.
            If Query.SelectString(SQL, 0) = "Y" Then
                SQL = "UPDATE tables_info SET status = '0', server_id = '0', customer_id = 0 WHERE table_id = '" & tableID & "'"
                Query.NonQuery(SQL)

                'remove servers assigned to the table.
                SQL = "DELETE FROM tables_users WHERE table_id = '" & tableID & "'"
                Query.NonQuery(SQL)

                'Table must be reset to time start = end time
                SQL = "INSERT INTO tables_times (employee_id, table_id, timestamp, status) VALUES ('" & formMain._UserID & "','" & tableID & "'," & Time.returnTimeStamp(Now) & ",'C')"
                Query.NonQuery(SQL)

                SQL = "DELETE FROM tables_orders WHERE table_id = '" & tableID & "'"
                Query.NonQuery(SQL)
            End If
            ' Both branches return the main form to the order type panel with no current order
            ' before closing checkout.
            formMain.PopulateTables()
            formMain.pnlTickets.Visible = False
            formMain.pnlOrderType.Visible = True
            formMain.readyDate = ""
            formMain.orderID = 0
            formMain.BringToFront()
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCurrentOrder.Click
        ' Cancel tells the caller no payment was completed.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnGiftCert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGiftCertificate.Click
        pnlApproved.Visible = False
        pnlDeclined.Visible = False

        ' Records the tender type chosen last for other parts of the form to read.
        tender = "giftcert"

        'make sure the entry isn't empty
        If txtInput.Text <> "" And Len(txtInput.Text) > 0 Then
            'make sure the giftcert isn't being entered for more than the balance
            If CDbl(txtInput.Text) > balance Then
                Dim dObj As New frmDialog("A gift certificate can not be taken for more than the amount due.")
                Try
                    dObj.ShowDialog()
                Finally
                    dObj.Dispose()
                End Try
                txtInput.Text = ""
                Exit Sub
            End If

            'everything checks out, lets take the payment
            giftcert_paid = giftcert_paid + txtInput.Text
            paid = paid + txtInput.Text
            balance = balance - txtInput.Text

            lblBalance.Text = String.Format("{0:c}", balance)

            ShowItems(orderID, prefix)

            txtInput.Text = ""
            ' CheckBalance runs after every accepted tender so a zero balance can be acted on.
            CheckBalance()
        Else
            Dim dObj As New frmDialog("Please enter an amount.")
            Try
                dObj.ShowDialog()
            Finally
                dObj.Dispose()
            End Try
        End If
    End Sub

    Private Sub btnEBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEBT.Click
        pnlApproved.Visible = False
        pnlDeclined.Visible = False

        tender = "ebt"

        'make sure the entry isn't empty
        If txtInput.Text <> "" And Len(txtInput.Text) > 0 Then
            'make sure the ebt isn't being entered for more than the balance
            If CDbl(txtInput.Text) > CDec(lblEBTTotal.Text) Then
                Dim dObj As New frmDialog("EBT can not be taken for more than EBT total allows.")
                Try
                    dObj.ShowDialog()
                Finally
                    dObj.Dispose()
                End Try
                txtInput.Text = ""
                Exit Sub
            End If

            'everything checks out, lets take the payment
            ebt_paid = ebt_paid + txtInput.Text
            paid = paid + txtInput.Text

            'remove the EBT tax allocated for the amount of EBT paid
            Dim ebt_percentage As Decimal = txtInput.Text / CDec(lblEBTTotal.Text)
            Dim ebtTaxDue As Decimal = CDec(Cart.GetEBTTaxTotal(orderID, formMain.cartItems, formMain.cartOptions, ticketID))
            ' The tax share removed is in the same proportion; with 2.00 EBT tax due and a
            ' fraction of 0.25 it is 0.50.
            Dim ebtTaxPart As Decimal = ebtTaxDue * ebt_percentage
            ' Accumulates so several EBT tenders each remove their own share.
            ebtTaxRemoved = ebtTaxRemoved + ebtTaxPart

            ' The shown tax is the full tax total minus all EBT tax removed so far.
            lblTaxTotal.Text = Format(Cart.GetTaxTotal(orderID, formMain.cartItems, formMain.cartOptions, ticketID) - ebtTaxRemoved, "c")
            ' Balance drops by the tender plus the waived tax; in the example, 10.00 plus 0.50
            ' takes 10.50 off.
            balance = balance - (txtInput.Text + ebtTaxPart)

            lblBalance.Text = String.Format("{0:c}", balance)

            ShowItems(orderID, prefix)

            txtInput.Text = ""
            CheckBalance()
        Else
            Dim dObj As New frmDialog("Please enter an amount.")
            Try
                dObj.ShowDialog()
            Finally
                dObj.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' One-shot delay: re-enables the credit button once, then stops the timer.
    ''' </summary>
    Private Sub tmrCooldown_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCooldown.Tick
        btnCredit.Enabled = True
        tmrCooldown.Enabled = False
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        frmLogin.setFormBackground(Me, False)
        ' Applies the shared background and theme to this form's controls after designer setup.
        frmLogin.applyTheme(Controls)

    End Sub

    Private Sub btnTables_Click(sender As System.Object, e As System.EventArgs) Handles btnTables.Click
        ' Opens the main form's tables view, then cancels checkout with no payment completed.
        formMain.btnTables.PerformClick()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
