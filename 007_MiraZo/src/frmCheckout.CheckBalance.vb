Partial Public Class frmCheckout
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finishes a checkout once the remaining balance is settled. The cash handler calls it right
    ''' after lowering balance, and it does nothing unless balance is below one cent. It then
    ''' branches on formMain._Method. The "Y" path posts a payment against account mAccountID; the
    ''' other paths close a ticket, a tab or a table order. Each path tags till rows with an invoice
    ''' id, writes the order and its receipt, posts the till takings, shows the change dialog and
    ''' resets the main form before this form closes. The tender totals are read here and never
    ''' reset.
    ''' </summary>
    Private Sub CheckBalance()
        Dim invoice As String
        Dim openDrawer As Boolean

        ' A leftover of 0.004 still counts as paid, while 0.01 or more leaves the form open for
        ' another tender. A negative value means change is due. With 25.00 owed and 30 tendered,
        ' balance is -5.00. That shows later as 5.00 change through Math.Abs, and it is subtracted
        ' from the cash posted to the till through cash_paid + balance.
        If balance < 0.01 Then
            ' The "Y" method settles against the account mAccountID. It records a payment invoice,
            ' prorates the account's outstanding taxes onto that invoice and lowers the account
            ' balance by the amount kept.
            If formMain._Method = "Y" Then
                ' The invoice id is drawn first because every later write in this path is keyed by
                ' it, from the till rows through the taxes to the orders update.
                invoice = Order.CreateInvoiceID(My.Settings.terminal)

                ' The employee till rows for this order and ticket are tagged with the invoice so
                ' they can be matched to the finished order; tills_register_trans gets the same
                ' tag next.
                mSQL = "UPDATE tills_employees SET invoice_id = '" & invoice & "' " & _
                       "WHERE " & _
                       "order_id = " & orderID & " " & _
                       "AND ticket = " & ticketID
                mQuery.NonQuery(mSQL)

                mSQL = "UPDATE tills_register_trans SET invoice_id = '" & invoice & "' " & _
                       "WHERE " & _
                       "order_id = " & orderID & " " & _
                       "AND ticket = " & ticketID
                mQuery.NonQuery(mSQL)

                ' Card rows for this order whose invoice_id still holds this terminal's name are
                ' moved onto the new invoice and marked applied. After that they no longer match
                ' the terminal filter used by this same update in later checkouts.
                SQL = "UPDATE orders_credit SET invoice_id = '" & invoice & "', " & _
                       "applied = 'Y' " & _
                       "WHERE order_id = '" & orderID & "' " & _
                       "AND invoice_id = '" & My.Settings.terminal & "'"
                Query.NonQuery(SQL)

                ' The order is written through Order.CreateOrder with every tender total and the
                ' gratuity, deposit and EBT tax figures. It runs before the giftcard_redeemed
                ' update below, which targets orders rows by this invoice id.
                Order.CreateOrder(orderID, invoice, formMain._UserID, customerID, cash_paid, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, "Y", My.Settings.terminal, response, ticketID, 0, serverID, formMain.numGuests, tableID, "", depositRedeemed, gratuityAmt, vipCarDID, ebtTaxRemoved, "")

                ' The VIP card is linked to the invoice only when a card object exists and carries
                ' a non-zero customer id; a card object with id 0 is skipped.
                If Not IsNothing(formMain.mVIPCard) Then
                    If formMain.mVIPCard._CustID <> 0 Then
                        formMain.mVIPCard.AddOrder(invoice)
                    End If
                End If

                ' Only a positive redeemed gift card amount is written onto the order; zero skips
                ' the update.
                If giftcardRedeemed > 0 Then
                    SQL = "UPDATE orders " & _
                            "SET giftcard_redeemed = " & giftcardRedeemed & " " & _
                            "WHERE invoice_id = " & invoice
                    Query.NonQuery(SQL)
                End If

                Dim tableNumber As String
                SQL = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
                tableNumber = Query.SelectString(SQL, 0)

                Dim receiptNum As Integer
                ' Chooses how many final receipts print. The credit-only count applies only when
                ' credit is above zero and cash, check, gift card, EBT and gift certificate are
                ' all zero. Credit 40 alone uses receipt_final_credit, and credit 40 plus cash 5
                ' uses receipt_final. A setting of 0 makes the print loop below run no times.
                If credit_paid > 0 And cash_paid = 0 And check_paid = 0 And giftcard_paid = 0 And ebt_paid = 0 And giftcert_paid = 0 Then
                    receiptNum = mQuery.GetSettingNum("receipt_final_credit", "settings_pos")
                Else
                    receiptNum = mQuery.GetSettingNum("receipt_final", "settings_pos")
                End If

                receiptR = ""
                ' receiptR is a form field, so it is emptied before the register receipt is built.
                ' The text is stored, escaped, in orders_receipts under the invoice before any
                ' copy is printed.
                receiptR = receiptR & Order.CreateRegisterReceipt(chars, orderID, cash_paid, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, balance, "Y", 1, invoice, My.Settings.terminal, 0, ticketID, tableID, False, depositRedeemed, gc_remaining) & vbCrLf
                SQL = "INSERT INTO orders_receipts (invoice_id, receiptR) VALUES('" & invoice & "','" & Query.EscapeString(receiptR) & "')"
                Query.NonQuery(SQL)

                ' This path does its till lookup and postings through its own Tills instance on
                ' myConnString, not the Till object used by the other branches.
                Dim tills As New MELRATRA.Tills(myConnString)
                ' The gratuity is added to the first tender, in the order cash, credit, check,
                ' gift card, whose paid amount covers all of it. A gratuity of 4 with cash 2 and
                ' credit 30 goes to credit_tips. If no single tender covers it, no tip total
                ' grows. Gift certificates and EBT are never tested. A gratuity of 0 passes the
                ' cash test and adds nothing.
                If cash_paid >= gratuityAmt Then
                    cash_tips = cash_tips + gratuityAmt
                Else
                    If credit_paid >= gratuityAmt Then
                        credit_tips = credit_tips + gratuityAmt
                    Else
                        If check_paid >= gratuityAmt Then
                            check_tips = check_tips + gratuityAmt
                        Else
                            If giftcard_paid >= gratuityAmt Then
                                giftcard_tips = giftcard_tips + gratuityAmt
                            End If
                        End If
                    End If
                End If
                Dim fundTillID As Integer
                ' GetTillUser gives the till assigned to fundsTo on this terminal. A result of
                ' zero means there is none, and the takings are then posted through
                ' AddEmployeeTill, which takes no till id.
                fundTillID = tills.GetTillUser(fundsTo, My.Settings.terminal)

                If fundTillID <> 0 Then
                    ' The drawer opens only when the user holds the cash_drawer privilege and at
                    ' least one tender with a positive amount has its sale_ setting at "Y". With
                    ' cash 10 under sale_cash "N" and credit 20 under sale_credit "Y", the drawer
                    ' still opens.
                    openDrawer = False
                    If User.HasPrivaledge("cash_drawer", formMain._UserID) Then
                        If cash_paid > 0 Then
                            If Query.GetSetting("sale_cash", "settings_pos", False, "") = "Y" Then
                                openDrawer = True
                            End If
                        End If

                        If credit_paid > 0 Then
                            If Query.GetSetting("sale_credit", "settings_pos", False, "") = "Y" Then
                                openDrawer = True
                            End If
                        End If

                        If check_paid > 0 Then
                            If Query.GetSetting("sale_check", "settings_pos", False, "") = "Y" Then
                                openDrawer = True
                            End If
                        End If

                        If giftcard_paid > 0 Then
                            If Query.GetSetting("sale_giftcard", "settings_pos", False, "") = "Y" Then
                                openDrawer = True
                            End If
                        End If
                    Else
                        openDrawer = False
                    End If

                    ' Opening the drawer means queuing a printer_receipts row of type 'D', stamped
                    ' yyyyMMddHHmmss. A register_id of 1 selects the drawer1 setting and 2 selects
                    ' drawer2. The register query runs a second time only when the first result
                    ' was not 1.
                    If openDrawer Then
                        Dim now2 As String
                        now2 = Format(Now(), "yyyyMMddHHmmss")
                        SQL = "SELECT register_id FROM tills_register WHERE till_id = '" & fundTillID & "'"
                        If mQuery.SelectInteger(SQL, 0) = 1 Then
                            SQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) " & _
                                    "VALUES ('" & now2 & "','" & My.Settings.drawer1 & "','D','" & My.Settings.terminal & "')"
                        ElseIf mQuery.SelectInteger(SQL, 0) = 2 Then
                            SQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) " & _
                                    "VALUES ('" & now2 & "','" & My.Settings.drawer2 & "','D','" & My.Settings.terminal & "')"
                        End If

                        Query.NonQuery(SQL)
                    End If

                    ' cash_paid + balance is summed before the call, so cash 30 with balance -5
                    ' posts 25 to the till: the cash that stays after change is handed back.
                    tills.AddTill(fundTillID, My.Settings.terminal, fundsTo, cash_paid + balance, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, invoice, orderID, ticketID)

                    ' Tips are posted only when at least one tip total is positive; gratuity is
                    ' passed as its own argument alongside them.
                    If cash_tips > 0 Or credit_tips > 0 Or check_tips > 0 Or giftcard_tips > 0 Then
                        tills.AddTipsTill(fundTillID, fundsTo, My.Settings.terminal, cash_tips, credit_tips, check_tips, giftcard_tips, gratuity, 0)
                    End If
                Else
                    ' With no assigned till, the same amounts go to AddEmployeeTill and the tips
                    ' to AddTipsUntilled, which also receives the invoice id. No drawer request is
                    ' queued on this side.
                    tills.AddEmployeeTill(My.Settings.terminal, fundsTo, cash_paid + balance, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, invoice, orderID, ticketID)
                    If cash_tips > 0 Or credit_tips > 0 Or check_tips > 0 Or giftcard_tips > 0 Then
                        tills.AddTipsUntilled(fundsTo, My.Settings.terminal, cash_tips, credit_tips, check_tips, giftcard_tips, invoice, gratuity, 0)
                    End If
                End If

                ' Prints receiptNum customer copies after the receipt text has been stored; a
                ' count of 0 prints none.
                For i As Integer = 1 To receiptNum
                    PrintCustomerReceipt()
                Next

                Dim percent As Double
                SQL = "SELECT account_balance FROM accounts WHERE account_id = " & mAccountID
                ' percent is the share of the account balance this payment covers, and it prorates
                ' the account's taxes. An account balance of 200 with cash 60 and balance -10
                ' gives (60 - 10) / 200 = 0.25. A zero account balance sets percent to 0 instead
                ' of dividing, so every prorated tax becomes 0. The sum uses giftcardRedeemed,
                ' while the balance reduction further down uses giftcard_paid.
                If mQuery.SelectDecimal(SQL, 0) <> 0 Then
                    percent = CDec((cash_paid + credit_paid + check_paid + giftcardRedeemed + balance) / mQuery.SelectDecimal(SQL, 0))
                Else
                    percent = 0
                End If

                'accounts_payment2account
                mSQL = "INSERT INTO accounts_payment2account (invoice_id, account_id) " & _
                       "VALUES ('" & invoice & "','" & mAccountID & "')"
                ' Links the payment invoice to the account before the tax proration that follows.
                mQuery.NonQuery(mSQL)

                Dim newtaxtotal As Decimal
                Dim taxAmt As Decimal
                Dim taxTotalAmt As Decimal
                ' newtaxtotal starts at zero and collects each tax code's prorated tax; the orders
                ' update after the loop uses it.
                newtaxtotal = 0
                'taxes

                mSQL = "SELECT SUM(total), SUM(taxtotal), taxcode_id " & _
                       "FROM orders_taxes " & _
                       "WHERE invoice_id IN " & _
                       "(" & _
                       "SELECT invoice_id " & _
                       "FROM accounts_order2account " & _
                       "WHERE account_id = " & mAccountID & _
                       ") " & _
                       "GROUP BY taxcode_id"
                ' The query sums orders_taxes over every invoice the account links to in
                ' accounts_order2account, one row per taxcode_id. A dedicated connection feeds the
                ' reader, and the lookups and inserts inside the loop go through mQuery. On an
                ' exception, the error is logged with whatever SQL then holds and the connection
                ' is disposed. Inserts already made stay in place, and newtaxtotal keeps its
                ' partial sum for the updates below.
                Try
                    conn = New SqlClient.SqlConnection(myConnString)
                    conn.Open()
                    myCommand = New SqlClient.SqlCommand(mSQL, conn)
                    myReader = myCommand.ExecuteReader()
                    While myReader.Read()
                        SQL = "SELECT SUM(total), SUM(taxtotal) " & _
                                "FROM accounts_taxes " & _
                                "WHERE account_id = " & mAccountID & _
                                " AND taxcode_id = " & myReader.GetValue(2)
                        ' Each code's share is the amount the account's invoices were taxed on,
                        ' minus what accounts_taxes already records, times percent. Invoices
                        ' totalling 100 with 40 recorded and percent 0.25 give taxAmt 15. A
                        ' taxtotal of 8 with 3 recorded gives 1.25. One SELECT supplies column 0
                        ' for the base and column 1 for the tax.
                        taxAmt = CDec((myReader.GetDecimal(0) - mQuery.SelectDecimal(SQL, 0)) * percent)
                        taxTotalAmt = CDec((myReader.GetDecimal(1) - mQuery.SelectDecimal(SQL, 1)) * percent)
                        newtaxtotal = newtaxtotal + taxTotalAmt
                        ' The prorated figures are written both to orders_taxes under the payment
                        ' invoice and to accounts_taxes under the account. The next payment's
                        ' subtraction above then counts them as already taken.
                        SQL = "INSERT INTO orders_taxes (invoice_id, taxcode_id, date, total, taxtotal) " & _
                                "VALUES (" & invoice & "," & myReader.GetValue(2) & "," & Format(Now(), "yyyyMMddHHmmss") & "," & taxAmt & "," & taxTotalAmt & ")"
                        mQuery.NonQuery(SQL)

                        'accounts_taxes
                        SQL = "INSERT INTO accounts_taxes (account_id, taxcode_id, date, total, taxtotal) " & _
                                "VALUES (" & mAccountID & "," & myReader.GetValue(2) & "," & Format(Now(), "yyyyMMddHHmmss") & "," & taxAmt & "," & taxTotalAmt & ")"
                        mQuery.NonQuery(SQL)
                    End While
                    myReader.Close()
                    myCommand.Dispose()
                    conn.Close()
                    conn.Dispose()
                Catch ex As Exception
                    ErrorLog.AppEventLog(ex, SQL)
                    conn.Dispose()
                End Try


                'updates orders total and taxtotal owing to the tax commision
                SQL = "UPDATE orders SET subtotal = (grand_total - " & newtaxtotal & "), taxtotal = " & newtaxtotal & " WHERE invoice_id = " & invoice
                ' Splits the order's grand_total using the prorated tax. A grand_total of 50 with
                ' newtaxtotal 3.25 sets taxtotal 3.25 and subtotal 46.75.
                mQuery.NonQuery(SQL)

                'subtract the amount from the accounts balance
                SQL = "UPDATE accounts SET account_balance = (account_balance - " & cash_paid + credit_paid + check_paid + giftcard_paid + balance & ") WHERE account_id = " & mAccountID
                ' In VB the + terms bind tighter than &, so the tenders and balance are summed
                ' before they enter the SQL text. Cash 30 with balance -5 subtracts 25 from
                ' account_balance.
                Query.NonQuery(SQL)

                ' The change dialog shows the absolute balance, so -5.00 appears as 5.00 and a
                ' zero balance as zero. Pole display errors are swallowed so the dialog still
                ' appears. The Finally disposes the dialog and re-enables tmrChange even if
                ' showing it fails.
                Dim formChange1 As New frmChange(Math.Abs(balance))
                Try
                    If My.Settings.pole_display Then
                        Try
                            formMain.formLogin.tmrDemo.Enabled = True
                            VFDDisplay.Clear()
                            VFDDisplay.WriteMessage("Change", Format(Math.Abs(balance), "c"))
                        Catch
                        End Try
                    End If

                    If My.Settings.external_display Then
                        formMain.formLogin.formDisplay.ShowChange(Format(Math.Abs(balance), "c"))
                    End If

                    formChange1.ShowDialog()
                Finally
                    formChange1.Dispose()
                    If My.Settings.pole_display Then
                        formMain.tmrChange.Enabled = True
                    End If
                End Try

                ' Clears the rering assignment on the main form before the form is redrawn for the
                ' next order.
                formMain.reringAssign = 0

                ' Errors while refreshing the main form are caught and ignored so Me.Close still
                ' runs. Setting orderID to 0 leaves the main form with no current order.
                Try
                    formMain.PopulateTables()
                    formMain.pnlTickets.Visible = False
                    formMain.pnlOrderType.Visible = True
                    formMain.readyDate = ""

                    formMain.orderID = 0
                    formMain.BringToFront()
                Catch
                End Try

                Me.Close()
            Else
                ' The order-number box is emptied so the number pad below starts blank. Its text
                ' is later written into orders_pending and the order row.
                txtOrderNum.Text = ""

                ' Gift cards sold on this order and ticket are found through pending_order rows
                ' with a non-zero giftcard_id. unique_id and the card value come back in columns 1
                ' and 2.
                SQL = "SELECT giftcard_id, unique_id, giftcard_value " & _
                      "FROM pending_order " & _
                      "WHERE giftcard_id <> 0 " & _
                      "AND id = " & orderID & " " & _
                      "AND ticket = " & ticketID
                Try
                    conn = New SqlClient.SqlConnection(myConnString)
                    conn.Open()
                    myCommand = New SqlClient.SqlCommand(SQL, conn)
                    myReader = myCommand.ExecuteReader()
                    While myReader.Read()
                        ' With the valutec setting on, a row whose giftcard_id is 1 must pass the
                        ' activation dialog. Any result other than OK closes the reader and
                        ' connection and leaves the method. Nothing after this point is written,
                        ' and this form stays open.
                        If Query.GetSetting("valutec", "settings_pos", False, "") = "Y" Then
                            If myReader.GetValue(0) = 1 Then
                                Dim formValutecActivate As New frmGiftcard_Valutec_Activate(myReader.GetDecimal(2), orderID, ticketID, formMain._UserID)
                                formValutecActivate.formCheckout = Me
                                formValutecActivate.formMain = formMain
                                Try
                                    If formValutecActivate.ShowDialog = Windows.Forms.DialogResult.OK Then
                                    Else
                                        myReader.Close()
                                        myCommand.Dispose()
                                        conn.Close()
                                        conn.Dispose()
                                        Exit Sub
                                    End If
                                Finally
                                    formValutecActivate.Dispose()
                                End Try
                            End If
                        End If

                        ' Each card's transaction row is set to status 'C' and its balance
                        ' recalculated. This happens on the online gift card database when
                        ' online_gc is set, and on the local one otherwise.
                        If Not myReader.IsDBNull(0) Then
                            If My.Settings.online_gc Then 'online gift cards
                                Dim mConnectionString As String
                                mConnectionString = "server=" & My.Settings.online_gc_server & _
                                                    ";username=" & My.Settings.online_gc_username & _
                                                    ";password=" & My.Settings.online_gc_password & _
                                                    ";database=" & My.Settings.online_gc_database

                                ' The mQuery declared here hides the form's mQuery inside this
                                ' block, so the NonQuery below runs against the online connection
                                ' string built from the online_gc settings.
                                Dim mQuery As New AlviNia.Query(mConnectionString)
                                Dim mCart As New AlviNia.Cart(mConnectionString)

                                SQL = "UPDATE giftcards_trans " & _
                                      "SET status = 'C' " & _
                                      "WHERE giftcard_id = " & myReader.GetValue(0) & " " & _
                                      "AND unique_id = " & myReader.GetValue(1)
                                mQuery.NonQuery(SQL)

                                mCart.UpdateGiftcardBalance(myReader.GetValue(0))
                            Else
                                SQL = "UPDATE giftcards_trans " & _
                                      "SET status = 'C' " & _
                                      "WHERE giftcard_id = " & myReader.GetValue(0) & " " & _
                                      "AND unique_id = " & myReader.GetValue(1)
                                Query.NonQuery(SQL)

                                Cart.UpdateGiftcardBalance(myReader.GetValue(0))
                            End If
                        End If
                    End While
                    myReader.Close()
                    myCommand.Dispose()
                    conn.Close()
                    conn.Dispose()
                Catch ex As Exception
                    ' The logged SQL is whichever statement was built last, either the gift card
                    ' SELECT or one of the UPDATEs.
                    ErrorLog.AppEventLog(ex, SQL)
                    conn.Dispose()
                End Try

                ' Only methods "T", "V", "D" and "B" map to an order-number setting. Any other
                ' method leaves orderNumCol empty and skips the prompt.
                Dim orderNumCol As String = ""
                Select Case formMain._Method
                    Case "T"
                        orderNumCol = "takeout_number"
                    Case "V"
                        orderNumCol = "delivery_number"
                    Case "D"
                        orderNumCol = "dinein_number"
                    Case "B"
                        orderNumCol = "bar_number"
                End Select

                If orderNumCol <> "" Then
                    ' The number pad asks for an order number only when the method's setting is
                    ' "Y" and the pending order has none yet. The pad is given txtOrderNum as its
                    ' target box.
                    If Query.GetSetting(orderNumCol, "settings_pos", False, "") = "Y" Then
                        SQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
                        If Query.SelectString(SQL, 0) = "" Then
                            Dim formNumPad1 As New frmNumPad("Enter Order Number", False, False)
                            formNumPad1.textBox = txtOrderNum
                            Try
                                formNumPad1.ShowDialog()
                            Finally
                                formNumPad1.Dispose()
                            End Try
                        End If
                    End If
                End If

                ' Finishes one ticket of a "TP" or "DP" order. Ticket 1 reuses the invoice already
                ' on its orders row. Any other ticket gets a new invoice and order row, built with
                ' ticket 1's address and customer.
                If formMain._Method = "TP" Or formMain._Method = "DP" Then 'TO/DI PEEPS
                    Dim addressID As Integer

                    'find out if ticket 1 is paid...if not apply cash_paid, credit_paid etc to ticket 1
                    'the invoice_id on orders is used instead of the paid flag, as a split bill could leave
                    'one ticket from the main unpaid while an invoice was already generated
                    SQL = "SELECT invoice_id FROM orders WHERE order_id = " & orderID & " AND ticket = 1"

                    ' SelectInteger returns ticket 1's invoice id, which is stored in the String
                    ' invoice. For ticket 1 that id is used for everything below.
                    invoice = Query.SelectInteger(SQL, 0)
                    If ticketID = 1 Then
                        'ticket 1 is always paid on orders
                        'do nothing just finish out the order
                    Else
                        'retrieve cust and address
                        SQL = "SELECT address_id, customer_id FROM orders WHERE order_id = " & orderID & " AND ticket = 1"
                        ' address_id and customer_id come from one query, in columns 0 and 1.
                        ' customerID is overwritten with ticket 1's customer.
                        addressID = Query.SelectInteger(SQL, 0)
                        customerID = Query.SelectInteger(SQL, 1)

                        'create invoice
                        invoice = Order.CreateInvoiceID(My.Settings.terminal)
                        ' The order row for this ticket is created with the literal method "V",
                        ' the address from ticket 1, and zero for table and guests.
                        Order.CreateOrder(orderID, invoice, formMain._UserID, customerID, cash_paid, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, "V", My.Settings.terminal, 0, ticketID, addressID, 0, 0, 0, "", depositRedeemed, gratuityAmt, vipCarDID, ebtTaxRemoved, "")
                    End If

                    ' The VIP card is linked to whichever invoice this ticket ended up with,
                    ' whether reused or new.
                    If Not IsNothing(formMain.mVIPCard) Then
                        If formMain.mVIPCard._CustID <> 0 Then
                            formMain.mVIPCard.AddOrder(invoice)
                        End If
                    End If

                    If giftcardRedeemed > 0 Then
                        SQL = "UPDATE orders " & _
                            "SET giftcard_redeemed = " & giftcardRedeemed & " " & _
                            "WHERE invoice_id = " & invoice
                        Query.NonQuery(SQL)
                    End If

                    'assign tills to the whole ticket
                    mSQL = "UPDATE tills_employees SET invoice_id = '" & invoice & "' " & _
                           "WHERE " & _
                           "order_id = " & orderID & " " & _
                           "AND ticket = " & ticketID
                    ' The till rows for this ticket are tagged with the invoice, the reused one
                    ' for ticket 1.
                    mQuery.NonQuery(mSQL)

                    mSQL = "UPDATE tills_register_trans SET invoice_id = '" & invoice & "' " & _
                           "WHERE " & _
                           "order_id = " & orderID & " " & _
                           "AND ticket = " & ticketID
                    mQuery.NonQuery(mSQL)

                    SQL = "UPDATE orders_credit SET invoice_id = '" & invoice & "', " & _
                           "applied = 'Y' " & _
                           "WHERE order_id = '" & orderID & "' " & _
                           "AND invoice_id = '" & My.Settings.terminal & "'"
                    ' Card rows still filed under this terminal's name move onto the invoice and
                    ' are marked applied.
                    Query.NonQuery(SQL)

                    'create receipt
                    Dim receiptNum As Integer
                    ' Unlike the "Y" path, this test leaves out EBT and gift certificate amounts.
                    ' Credit 20 plus EBT 5 still uses the receipt_final_credit count.
                    If credit_paid > 0 And cash_paid = 0 And check_paid = 0 And giftcard_paid = 0 Then
                        receiptNum = mQuery.GetSettingNum("receipt_final_credit", "settings_pos")
                    Else
                        receiptNum = mQuery.GetSettingNum("receipt_final", "settings_pos")
                    End If

                    receiptR = ""
                    ' The receipt is built with giftcardRedeemed in the gift card slot and with
                    ' the main form's address id.
                    receiptR = receiptR & Order.CreateRegisterReceipt(chars, orderID, cash_paid, credit_paid, check_paid, giftcardRedeemed, giftcert_paid, ebt_paid, balance, formMain._Method, customerID, invoice, My.Settings.terminal, formMain._AddressID, ticketID, 0, False, depositRedeemed, gc_remaining) & vbCrLf
                    ' Ticket 1 overwrites the receipt row stored under its reused invoice; every
                    ' other ticket inserts a new row.
                    If ticketID = 1 Then
                        SQL = "UPDATE orders_receipts SET receiptR = '" & Query.EscapeString(receiptR) & "' WHERE invoice_id = '" & invoice & "'"
                    Else
                        SQL = "INSERT INTO orders_receipts (invoice_id, receiptR) VALUES('" & invoice & "','" & Query.EscapeString(receiptR) & "')"
                    End If
                    Query.NonQuery(SQL)

                    'TILLS
                    Dim drawerAssign As Integer
                    ' The drawer and till rules match the "Y" path but run through Till. The
                    ' gratuity is not spread into the tip totals here, so only tips already in
                    ' those fields are posted.
                    drawerAssign = Till.GetTillUser(fundsTo, My.Settings.terminal)
                    If drawerAssign <> 0 Then
                        openDrawer = False
                        If User.HasPrivaledge("cash_drawer", formMain._UserID) Then
                            If cash_paid > 0 Then
                                If Query.GetSetting("sale_cash", "settings_pos", False, "") = "Y" Then
                                    openDrawer = True
                                End If
                            End If

                            If credit_paid > 0 Then
                                If Query.GetSetting("sale_credit", "settings_pos", False, "") = "Y" Then
                                    openDrawer = True
                                End If
                            End If

                            If check_paid > 0 Then
                                If Query.GetSetting("sale_check", "settings_pos", False, "") = "Y" Then
                                    openDrawer = True
                                End If
                            End If

                            If giftcard_paid > 0 Then
                                If Query.GetSetting("sale_giftcard", "settings_pos", False, "") = "Y" Then
                                    openDrawer = True
                                End If
                            End If
                        Else
                            openDrawer = False
                        End If

                        If openDrawer Then
                            Dim now2 As String
                            now2 = Format(Now(), "yyyyMMddHHmmss")
                            SQL = "SELECT register_id FROM tills_register WHERE till_id = '" & drawerAssign & "'"
                            If mQuery.SelectInteger(SQL, 0) = 1 Then
                                SQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) " & _
                                        "VALUES ('" & now2 & "','" & My.Settings.drawer1 & "','D','" & My.Settings.terminal & "')"
                            ElseIf mQuery.SelectInteger(SQL, 0) = 2 Then
                                SQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) " & _
                                        "VALUES ('" & now2 & "','" & My.Settings.drawer2 & "','D','" & My.Settings.terminal & "')"
                            End If

                            Query.NonQuery(SQL)
                        End If


                        ' cash_paid + balance again removes the change handed back from the cash
                        ' posted.
                        Till.AddTill(drawerAssign, My.Settings.terminal, fundsTo, cash_paid + balance, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, invoice, orderID, ticketID)

                        If cash_tips > 0 Or credit_tips > 0 Or check_tips > 0 Or giftcard_tips > 0 Then
                            Till.AddTipsTill(drawerAssign, fundsTo, My.Settings.terminal, cash_tips, credit_tips, check_tips, giftcard_tips, gratuity, 0)
                        End If
                    Else
                        Till.AddEmployeeTill(My.Settings.terminal, fundsTo, cash_paid + balance, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, invoice, orderID, ticketID)
                        If cash_tips > 0 Or credit_tips > 0 Or check_tips > 0 Or giftcard_tips > 0 Then
                            Till.AddTipsUntilled(fundsTo, My.Settings.terminal, cash_tips, credit_tips, check_tips, giftcard_tips, invoice, gratuity, 0)
                        End If
                    End If

                    For i As Integer = 1 To receiptNum
                        PrintCustomerReceipt()
                    Next

                    ' Every orders_lookup row for the order is closed; this update has no ticket
                    ' filter.
                    SQL = "UPDATE orders_lookup SET status = 'C' WHERE order_id = '" & orderID & "'"
                    Query.NonQuery(SQL)

                    ' The change dialog, pole display and timer handling are the same as in the
                    ' other paths.
                    Dim formChange2 As New frmChange(Math.Abs(balance))
                    Try
                        If My.Settings.pole_display Then
                            Try
                                formMain.formLogin.tmrDemo.Enabled = True
                                VFDDisplay.Clear()
                                VFDDisplay.WriteMessage("Change", Format(Math.Abs(balance), "c"))
                            Catch
                            End Try
                        End If

                        If My.Settings.external_display Then
                            formMain.formLogin.formDisplay.ShowChange(Format(Math.Abs(balance), "c"))
                        End If

                        formChange2.ShowDialog()
                    Finally
                        formChange2.Dispose()
                        If My.Settings.pole_display Then
                            formMain.tmrChange.Enabled = True
                        End If
                    End Try

                    formMain.reringAssign = 0

                    Try
                        ' When no pending_order item is still 'O', the pending order is closed and
                        ' picked-up handling runs. Otherwise the ticket lists are refreshed so the
                        ' remaining tickets can be paid.
                        SQL = "SELECT COUNT(*) FROM pending_order WHERE status = 'O' AND id = " & orderID
                        If Query.SelectInteger(SQL, 0) = 0 Then
                            SQL = "UPDATE orders_pending SET status = 'C' WHERE id = '" & orderID & "'"
                            Query.NonQuery(SQL)

                            If formMain._Method = "T" Or formMain._Method = "TP" Then
                                ' A picked_up setting of "A" marks the order picked up without
                                ' asking. "P" asks first, and only Yes marks it. Any other value
                                ' leaves picked_up alone.
                                If Query.GetSetting("picked_up", "settings_pos", False, "") = "A" Then
                                    SQL = "UPDATE orders_pending SET picked_up = 'Y' WHERE id = '" & orderID & "'"
                                    Query.NonQuery(SQL)
                                End If

                                If Query.GetSetting("picked_up", "settings_pos", False, "") = "P" Then
                                    Dim formConfirm1 As New frmConfirm("Mark order as picked up?", False, "", "")
                                    Try
                                        If formConfirm1.ShowDialog() = Windows.Forms.DialogResult.Yes Then
                                            SQL = "UPDATE orders_pending SET picked_up = 'Y' WHERE id = '" & orderID & "'"
                                            Query.NonQuery(SQL)
                                        End If
                                    Finally
                                        formConfirm1.Dispose()
                                    End Try
                                End If
                            End If

                            ' The list that matches the method is repopulated, then the tickets
                            ' panel gives way to pnlDelivery. Errors here are ignored.
                            Try
                                If formMain._Method = "TP" Then
                                    formMain.PopulateTakeout()
                                ElseIf formMain._Method = "DP" Then
                                    formMain.PopulateDineIn()
                                ElseIf formMain._Method = "VP" Then
                                    formMain.PopulateDelivery()
                                End If
                                formMain.pnlTickets.Visible = False
                                formMain.pnlDelivery.Visible = True
                            Catch
                            End Try
                        Else
                            Try
                                If formMain._Method = "TP" Then
                                    formMain.PopulateTakeout()
                                ElseIf formMain._Method = "DP" Then
                                    formMain.PopulateDineIn()
                                ElseIf formMain._Method = "VP" Then
                                    formMain.PopulateDelivery()
                                End If
                                formMain.UpdateTicketsCheck()
                                formMain.PopulateTickets()
                            Catch
                            End Try
                        End If
                    Catch
                    End Try

                    ' HideAll and BringToFront sit in their own Try so Me.Close always follows.
                    Try
                        formMain.reringAssign = 0
                        formMain.HideAll()
                        formMain.BringToFront()
                    Catch
                    End Try
                    Me.Close()

                ElseIf formMain._Method = "L" Then 'TABLES
                    ' Table orders always take a new invoice. The same id tags the till rows, the
                    ' card rows and the order.
                    invoice = Order.CreateInvoiceID(My.Settings.terminal)

                    mSQL = "UPDATE tills_employees SET invoice_id = '" & invoice & "' " & _
                           "WHERE " & _
                           "order_id = " & orderID & " " & _
                           "AND ticket = " & ticketID
                    mQuery.NonQuery(mSQL)

                    mSQL = "UPDATE tills_register_trans SET invoice_id = '" & invoice & "' " & _
                           "WHERE " & _
                           "order_id = " & orderID & " " & _
                           "AND ticket = " & ticketID
                    mQuery.NonQuery(mSQL)

                    ' Here the card rows also receive feeGroup; the till rows get it after
                    ' posting.
                    SQL = "UPDATE orders_credit SET invoice_id = '" & invoice & "', " & _
                           "applied = 'Y', " & _
                           "fee_group = " & feeGroup & " " & _
                           "WHERE order_id = '" & orderID & "' " & _
                           "AND invoice_id = '" & My.Settings.terminal & "'"
                    Query.NonQuery(SQL)

                    ' The order is created with customer id 1 and method "L", and carries the
                    ' server, guest count and table.
                    Order.CreateOrder(orderID, invoice, formMain._UserID, 1, cash_paid, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, "L", My.Settings.terminal, response, ticketID, 0, serverID, formMain.numGuests, tableID, "", depositRedeemed, gratuityAmt, vipCarDID, ebtTaxRemoved, "")

                    If Not IsNothing(formMain.mVIPCard) Then
                        If formMain.mVIPCard._CustID <> 0 Then
                            formMain.mVIPCard.AddOrder(invoice)
                        End If
                    End If

                    If giftcardRedeemed > 0 Then
                        SQL = "UPDATE orders " & _
                            "SET giftcard_redeemed = " & giftcardRedeemed & " " & _
                            "WHERE invoice_id = " & invoice
                        Query.NonQuery(SQL)
                    End If

                    Dim tableNumber As String
                    SQL = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
                    tableNumber = Query.SelectString(SQL, 0)

                    Dim receiptNum As Integer
                    If credit_paid > 0 And cash_paid = 0 And check_paid = 0 And giftcard_paid = 0 Then
                        receiptNum = mQuery.GetSettingNum("receipt_final_credit", "settings_pos")
                    Else
                        receiptNum = mQuery.GetSettingNum("receipt_final", "settings_pos")
                    End If

                    receiptR = ""
                    receiptR = receiptR & Order.CreateRegisterReceipt(chars, orderID, cash_paid, credit_paid, check_paid, giftcardRedeemed, giftcert_paid, ebt_paid, balance, "L", 1, invoice, My.Settings.terminal, 0, ticketID, tableID, False, depositRedeemed, gc_remaining) & vbCrLf
                    SQL = "INSERT INTO orders_receipts (invoice_id, receiptR) VALUES('" & invoice & "','" & Query.EscapeString(receiptR) & "')"
                    Query.NonQuery(SQL)

                    ' As in the "Y" path, a fresh Tills instance handles the lookup and postings,
                    ' and the gratuity goes to the first tender that covers it.
                    Dim tills As New MELRATRA.Tills(myConnString)
                    If cash_paid >= gratuityAmt Then
                        cash_tips = cash_tips + gratuityAmt
                    Else
                        If credit_paid >= gratuityAmt Then
                            credit_tips = credit_tips + gratuityAmt
                        Else
                            If check_paid >= gratuityAmt Then
                                check_tips = check_tips + gratuityAmt
                            Else
                                If giftcard_paid >= gratuityAmt Then
                                    giftcard_tips = giftcard_tips + gratuityAmt
                                End If
                            End If
                        End If
                    End If
                    Dim fundTillID As Integer
                    fundTillID = tills.GetTillUser(fundsTo, My.Settings.terminal)

                    If fundTillID <> 0 Then
                        openDrawer = False
                        If User.HasPrivaledge("cash_drawer", formMain._UserID) Then
                            If cash_paid > 0 Then
                                If Query.GetSetting("sale_cash", "settings_pos", False, "") = "Y" Then
                                    openDrawer = True
                                End If
                            End If

                            If credit_paid > 0 Then
                                If Query.GetSetting("sale_credit", "settings_pos", False, "") = "Y" Then
                                    openDrawer = True
                                End If
                            End If

                            If check_paid > 0 Then
                                If Query.GetSetting("sale_check", "settings_pos", False, "") = "Y" Then
                                    openDrawer = True
                                End If
                            End If

                            If giftcard_paid > 0 Then
                                If Query.GetSetting("sale_giftcard", "settings_pos", False, "") = "Y" Then
                                    openDrawer = True
                                End If
                            End If
                        Else
                            openDrawer = False
                        End If

                        If openDrawer Then
                            Dim now2 As String
                            now2 = Format(Now(), "yyyyMMddHHmmss")
                            SQL = "SELECT register_id FROM tills_register WHERE till_id = '" & fundTillID & "'"
                            If mQuery.SelectInteger(SQL, 0) = 1 Then
                                SQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) " & _
                                        "VALUES ('" & now2 & "','" & My.Settings.drawer1 & "','D','" & My.Settings.terminal & "')"
                            ElseIf mQuery.SelectInteger(SQL, 0) = 2 Then
                                SQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) " & _
                                        "VALUES ('" & now2 & "','" & My.Settings.drawer2 & "','D','" & My.Settings.terminal & "')"
                            End If

                            Query.NonQuery(SQL)
                        End If

                        tills.AddTill(fundTillID, My.Settings.terminal, fundsTo, cash_paid + balance, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, invoice, orderID, ticketID)

                        If cash_tips > 0 Or credit_tips > 0 Or check_tips > 0 Or giftcard_tips > 0 Then
                            tills.AddTipsTill(fundTillID, fundsTo, My.Settings.terminal, cash_tips, credit_tips, check_tips, giftcard_tips, gratuity, 0)
                        End If
                    Else
                        tills.AddEmployeeTill(My.Settings.terminal, fundsTo, cash_paid + balance, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, invoice, orderID, ticketID)
                        If cash_tips > 0 Or credit_tips > 0 Or check_tips > 0 Or giftcard_tips > 0 Then
                            tills.AddTipsUntilled(fundsTo, My.Settings.terminal, cash_tips, credit_tips, check_tips, giftcard_tips, invoice, gratuity, 0)
                        End If
                    End If

                    ' feeGroup is stamped by invoice after the till postings, so every till row
                    ' carrying this invoice by then gets it.
                    mSQL = "UPDATE tills_employees SET fee_group = " & feeGroup & " WHERE invoice_id = " & invoice
                    mQuery.NonQuery(mSQL)

                    mSQL = "UPDATE tills_register_trans SET fee_group = " & feeGroup & " WHERE invoice_id = " & invoice
                    mQuery.NonQuery(mSQL)

                    For i As Integer = 1 To receiptNum
                        PrintCustomerReceipt()
                    Next

                    ' Only this ticket at this table is closed in orders_lookup.
                    SQL = "UPDATE orders_lookup SET status='C' WHERE order_id = '" & orderID & "' AND ticket_id = '" & ticketID & "' AND table_id = '" & tableID & "'"
                    Query.NonQuery(SQL)

                    ' The order is closed under the server when one is set, otherwise under the
                    ' signed-in user.
                    If serverID <> 0 Then
                        Order.CloseOrder(orderID, serverID, ticketID, invoice)
                    Else
                        Order.CloseOrder(orderID, formMain._UserID, ticketID, invoice)
                    End If

                    Dim formChange2 As New frmChange(Math.Abs(balance))
                    Try
                        If My.Settings.pole_display Then
                            Try
                                formMain.formLogin.tmrDemo.Enabled = True
                                VFDDisplay.Clear()
                                VFDDisplay.WriteMessage("Change", Format(Math.Abs(balance), "c"))
                            Catch
                            End Try
                        End If

                        If My.Settings.external_display Then
                            formMain.formLogin.formDisplay.ShowChange(Format(Math.Abs(balance), "c"))
                        End If

                        formChange2.ShowDialog()
                    Finally
                        formChange2.Dispose()
                        If My.Settings.pole_display Then
                            formMain.tmrChange.Enabled = True
                        End If
                    End Try

                    formMain.reringAssign = 0

                    ' An open item left on any order at this table keeps the table occupied.
                    ' SelectInteger returns the first such itemID. A non-zero result refreshes the
                    ' tickets and closes this form without freeing the table.
                    SQL = "SELECT itemID FROM pending_order WHERE id IN (SELECT order_id FROM tables_orders WHERE table_id = '" & tableID & "') AND status = 'O' "
                    If Query.SelectInteger(SQL, 0) <> 0 Then

                        Try
                            formMain.UpdateTicketsCheck()
                            formMain.PopulateTickets()
                            formMain.BringToFront()
                        Catch
                        End Try
                        Me.Close()
                    Else
                        ' The table is freed only when reset_table is "Y" and feeGroup is 0. Its
                        ' status and server go to '0' and its customer to 0. Its user and order
                        ' links are deleted, and a 'C' entry for the current user is written to
                        ' tables_times.
                        SQL = "SELECT reset_table FROM settings_pos"
                        If Query.SelectString(SQL, 0) = "Y" Then
                            If feeGroup = 0 Then
                                SQL = "UPDATE tables_info " & _
                                    "SET status = '0', " & _
                                    "server_id = '0', " & _
                                    "customer_id = 0 " & _
                                    "WHERE table_id = '" & tableID & "'"
                                Query.NonQuery(SQL)

                                SQL = "DELETE FROM tables_users WHERE table_id = '" & tableID & "'"
                                Query.NonQuery(SQL)

                                SQL = "INSERT INTO tables_times (employee_id, table_id, timestamp, status) " & _
                                        "VALUES ('" & formMain._UserID & "','" & tableID & "'," & Time.returnTimeStamp(Now) & ",'C')"
                                Query.NonQuery(SQL)

                                SQL = "DELETE FROM tables_orders WHERE table_id = '" & tableID & "'"
                                Query.NonQuery(SQL)
                            End If
                        End If

                        ' Returns the main form to the order type panel with no current order.
                        ' Errors are ignored so this form still closes.
                        Try
                            formMain.PopulateTables()
                            formMain.pnlTickets.Visible = False
                            formMain.pnlOrderType.Visible = True
                            formMain.readyDate = ""

                            formMain.orderID = 0
                            formMain.BringToFront()
                        Catch
                        End Try
                        Me.Close()
                    End If

                ElseIf formMain._Method = "B" Then 'BAR
                    ' When the tab belongs to another employee, that employee becomes serverID and
                    ' the order closes under them. The query runs twice, once to compare and once
                    ' to assign.
                    SQL = "SELECT employee_id FROM orders_tabs WHERE tab_id = " & formMain._TabID
                    If Query.SelectInteger(SQL, 0) <> formMain._UserID Then
                        serverID = Query.SelectInteger(SQL, 0)
                    End If

                    'always create invoice
                    invoice = Order.CreateInvoiceID(My.Settings.terminal)

                    'assign tills for the whole ticket
                    mSQL = "UPDATE tills_employees SET invoice_id = '" & invoice & "' " & _
                           "WHERE " & _
                           "order_id = " & orderID & " " & _
                           "AND ticket = " & ticketID
                    mQuery.NonQuery(mSQL)

                    mSQL = "UPDATE tills_register_trans SET invoice_id = '" & invoice & "' " & _
                           "WHERE " & _
                           "order_id = " & orderID & " " & _
                           "AND ticket = " & ticketID
                    mQuery.NonQuery(mSQL)

                    SQL = "UPDATE orders_credit SET invoice_id = '" & invoice & "', " & _
                           "applied = 'Y' " & _
                           "WHERE order_id = '" & orderID & "' " & _
                           "AND invoice_id = '" & My.Settings.terminal & "'"
                    Query.NonQuery(SQL)

                    ' A missing customer falls back to id 1 before the order row is written.
                    If customerID = 0 Then customerID = 1
                    Order.CreateOrder(orderID, invoice, formMain._UserID, customerID, cash_paid, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, formMain._Method, My.Settings.terminal, response, ticketID, formMain._AddressID, serverID, 0, 0, "", depositRedeemed, gratuityAmt, vipCarDID, ebtTaxRemoved, "")

                    If Not IsNothing(formMain.mVIPCard) Then
                        If formMain.mVIPCard._CustID <> 0 Then
                            formMain.mVIPCard.AddOrder(invoice)
                        End If
                    End If

                    If giftcardRedeemed > 0 Then
                        SQL = "UPDATE orders " & _
                            "SET giftcard_redeemed = " & giftcardRedeemed & " " & _
                            "WHERE invoice_id = " & invoice
                        Query.NonQuery(SQL)
                    End If

                    ' Bar tickets are closed in orders_lookup by order and ticket.
                    SQL = "UPDATE orders_lookup SET status = 'C' WHERE order_id = '" & orderID & "' AND ticket_id = '" & ticketID & "'"
                    Query.NonQuery(SQL)

                    'create receipt
                    Dim receiptNum As Integer
                    ' The credit-only test works as in the "TP"/"DP" path and does not test EBT or
                    ' gift certificates.
                    If credit_paid > 0 And cash_paid = 0 And check_paid = 0 And giftcard_paid = 0 Then
                        receiptNum = mQuery.GetSettingNum("receipt_final_credit", "settings_pos")
                    Else
                        receiptNum = mQuery.GetSettingNum("receipt_final", "settings_pos")
                    End If

                    receiptR = ""
                    receiptR = receiptR & Order.CreateRegisterReceipt(chars, orderID, cash_paid, credit_paid, check_paid, giftcardRedeemed, giftcert_paid, ebt_paid, balance, formMain._Method, customerID, invoice, My.Settings.terminal, formMain._AddressID, ticketID, 0, False, depositRedeemed, gc_remaining) & vbCrLf
                    SQL = "INSERT INTO orders_receipts (invoice_id, receiptR) VALUES('" & invoice & "','" & Query.EscapeString(receiptR) & "')"
                    Query.NonQuery(SQL)

                    Dim drawerAssign As Integer
                    ' Till posting works as in the "TP"/"DP" path; the gratuity is not spread into
                    ' the tip totals.
                    drawerAssign = Till.GetTillUser(fundsTo, My.Settings.terminal)
                    If drawerAssign <> 0 Then
                        openDrawer = False
                        If User.HasPrivaledge("cash_drawer", formMain._UserID) Then
                            If cash_paid > 0 Then
                                If Query.GetSetting("sale_cash", "settings_pos", False, "") = "Y" Then
                                    openDrawer = True
                                End If
                            End If

                            If credit_paid > 0 Then
                                If Query.GetSetting("sale_credit", "settings_pos", False, "") = "Y" Then
                                    openDrawer = True
                                End If
                            End If

                            If check_paid > 0 Then
                                If Query.GetSetting("sale_check", "settings_pos", False, "") = "Y" Then
                                    openDrawer = True
                                End If
                            End If

                            If giftcard_paid > 0 Then
                                If Query.GetSetting("sale_giftcard", "settings_pos", False, "") = "Y" Then
                                    openDrawer = True
                                End If
                            End If
                        Else
                            openDrawer = False
                        End If

                        If openDrawer Then
                            Dim now2 As String
                            now2 = Format(Now(), "yyyyMMddHHmmss")
                            SQL = "SELECT register_id FROM tills_register WHERE till_id = '" & drawerAssign & "'"
                            If mQuery.SelectInteger(SQL, 0) = 1 Then
                                SQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) " & _
                                        "VALUES ('" & now2 & "','" & My.Settings.drawer1 & "','D','" & My.Settings.terminal & "')"
                            ElseIf mQuery.SelectInteger(SQL, 0) = 2 Then
                                SQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) " & _
                                        "VALUES ('" & now2 & "','" & My.Settings.drawer2 & "','D','" & My.Settings.terminal & "')"
                            End If

                            Query.NonQuery(SQL)
                        End If

                        Till.AddTill(drawerAssign, My.Settings.terminal, fundsTo, cash_paid + balance, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, invoice, orderID, ticketID)

                        If cash_tips > 0 Or credit_tips > 0 Or check_tips > 0 Or giftcard_tips > 0 Then
                            Till.AddTipsTill(drawerAssign, fundsTo, My.Settings.terminal, cash_tips, credit_tips, check_tips, giftcard_tips, gratuity, 0)
                        End If
                    Else
                        Till.AddEmployeeTill(My.Settings.terminal, fundsTo, cash_paid + balance, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, invoice, orderID, ticketID)

                        If cash_tips > 0 Or credit_tips > 0 Or check_tips > 0 Or giftcard_tips > 0 Then
                            Till.AddTipsUntilled(fundsTo, My.Settings.terminal, cash_tips, credit_tips, check_tips, giftcard_tips, invoice, gratuity, 0)
                        End If
                    End If

                    For i As Integer = 1 To receiptNum
                        PrintCustomerReceipt()
                    Next

                    ' Timestamps are fixed-width yyyyMMddHHmmss strings, so comparing them as
                    ' strings orders them by time. Kitchen output goes out when no ready time is
                    ' set or it falls before now plus 30 minutes. A ready time 45 minutes away
                    ' skips all KDS sends, kitchen printing and the sched_print flag.
                    If formMain.readyDate = "" Or formMain.readyDate < Format(Now.AddMinutes(30), "yyyyMMddHHmmss") Then
                        'kds labels
                        SQL = "SELECT MAX(order_suffix) FROM orders_kds_items WHERE order_id = '" & orderID & "'"
                        Dim orderSuffix As Integer
                        ' orderSuffix is one past the highest suffix already on the order's KDS
                        ' items, so a repeat send gets the next suffix. If the lookup yields 0 for
                        ' an order with no KDS rows, the first suffix is 1.
                        orderSuffix = mQuery.SelectInteger(SQL, 0)
                        orderSuffix = orderSuffix + 1
                        ' KDS sends need both the kds_system setting and this terminal's kds flag.
                        ' Stations 1 to 6 each get a send, preceded by an expo send when kds_expo
                        ' is non-zero. Method "L" labels carry the table number and other methods
                        ' the invoice.
                        If Query.GetSetting("kds_system", "settings_pos", False, "") = "Y" And My.Settings.kds Then
                            If formMain._Method = "L" Then
                                Dim tableNumber As String
                                SQL = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
                                tableNumber = Query.SelectString(SQL, 0)
                                If Query.GetSettingNum("kds_expo", "settings_pos") <> 0 Then
                                    Order.SendKDSExpo(orderID, formMain._Method, tableNumber, orderSuffix, False)
                                End If
                                For i As Integer = 1 To 6
                                    Order.SendKDS(orderID, formMain._Method, i, tableNumber, orderSuffix, False)
                                Next
                            Else
                                If Query.GetSettingNum("kds_expo", "settings_pos") <> 0 Then
                                    Order.SendKDSExpo(orderID, formMain._Method, "", orderSuffix, False)
                                End If
                                For i As Integer = 1 To 6
                                    Order.SendKDS(orderID, formMain._Method, i, invoice, orderSuffix, False)
                                Next
                            End If
                        End If

                        Dim wSeat As Integer = 1
                        Dim suffix As Integer
                        Dim kID As Integer

                        ' A kitchen id is drawn by inserting a row for the terminal and then
                        ' reading back the highest kitchen_id. The result, kID, goes to every
                        ' kitchen receipt and print call below.
                        SQL = "INSERT INTO orders_kitchen_id (terminal) VALUES ('" & My.Settings.terminal & "')"
                        Query.NonQuery(SQL)

                        SQL = "SELECT MAX(kitchen_id) AS kitchen_id FROM orders_kitchen_id WHERE terminal = '" & terminal & "'"
                        kID = Query.SelectInteger(SQL, 0)
                        Dim wExpo As Integer
                        ' wExpo counts the order's items routed to printer 1, 2 or 3 whose printed
                        ' state is still N, E, W or X. The count is passed to each receipt
                        ' builder.
                        SQL = "SELECT COUNT(*) FROM pending_order WHERE (printer1 != 0 OR printer2 != 0 OR printer3 != 0) AND (printed = 'N' OR printed = 'E' OR printed = 'W' OR printed = 'X') AND id = " & orderID
                        wExpo = Query.SelectInteger(SQL, 0)

                        ' The expo ticket prints at once only when printer_expo is set and
                        ' expo_immediate is "Y". An empty expo receipt prints nothing and uses no
                        ' sequence number.
                        If Query.GetSetting("printer_expo", "settings_pos", False, "") <> "" And Query.GetSetting("expo_immediate", "settings_pos", False, "") = "Y" Then
                            Dim receiptExpo As String = ""
                            receiptExpo = Order.CreateKitchenReceiptExpo(Query.GetSetting("restName", "settings_pos", False, ""), chars, orderID, formMain._Method, "Expediter", formMain._UserID, My.Settings.terminal, kID, wExpo, invoice, 0, False, "", "")
                            Dim expoPrinter As String = Query.GetSetting("printer_expo", "settings_pos", False, "")
                            Dim esc As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
                            esc.Value = Chr(&H1B)

                            If receiptExpo <> "" Then
                                ' Sequence numbers run per expo printer. The next one is the
                                ' highest stored plus 1 and is saved before printing, so a stored
                                ' 41 makes this ticket #42.
                                SQL = "SELECT MAX(seq_num) FROM orders_kitchen_sequence WHERE printer_name = '" & Query.EscapeString(expoPrinter) & "'"
                                Dim seq As Integer
                                seq = Query.SelectInteger(SQL, 0)
                                seq = seq + 1
                                SQL = "INSERT INTO orders_kitchen_sequence (printer_name, seq_num) VALUES ('" & Query.EscapeString(expoPrinter) & "'," & seq & ")"
                                Query.NonQuery(SQL)
                                ' The ticket is prefixed with three ESC-led control strings and
                                ' the sequence line. esc is a one-character fixed-length string
                                ' holding character 0x1B.
                                receiptExpo = esc.Value & "|cA" & esc.Value & "|bC" & esc.Value & "|4C #" & seq & vbCrLf & receiptExpo
                                Printers.Print(Query.GetSetting("printer_expo", "settings_pos", False, ""), receiptExpo, My.Settings.terminal, "", "N", kID)
                            End If
                        End If

                        Dim station As String
                        ' One kitchen receipt is built per configured printer: index wSeat counts
                        ' from 0 and the station suffix from 1. receiptK needs at least
                        ' numPrinters slots. Only suffixes 1 to 10 have settings, so a printer
                        ' past 10 keeps the previous station and builds a standard receipt.
                        For wSeat = 0 To My.Settings.numPrinters - 1
                            suffix = wSeat + 1
                            Dim routeSeats As String = "N"
                            Select Case suffix
                                Case 1
                                    station = Query.GetSetting("station1", "settings_pos", False, "")
                                    routeSeats = Query.GetSetting("win_drivers_1", "settings_pos", False, "")
                                Case 2
                                    station = Query.GetSetting("station2", "settings_pos", False, "")
                                    routeSeats = Query.GetSetting("win_drivers_2", "settings_pos", False, "")
                                Case 3
                                    station = Query.GetSetting("station3", "settings_pos", False, "")
                                    routeSeats = Query.GetSetting("win_drivers_3", "settings_pos", False, "")
                                Case 4
                                    station = Query.GetSetting("station4", "settings_pos", False, "")
                                    routeSeats = Query.GetSetting("win_drivers_4", "settings_pos", False, "")
                                Case 5
                                    station = Query.GetSetting("station5", "settings_pos", False, "")
                                    routeSeats = Query.GetSetting("win_drivers_5", "settings_pos", False, "")
                                Case 6
                                    station = Query.GetSetting("station6", "settings_pos", False, "")
                                    routeSeats = Query.GetSetting("win_drivers_6", "settings_pos", False, "")
                                Case 7
                                    station = Query.GetSetting("station7", "settings_pos", False, "")
                                    routeSeats = Query.GetSetting("win_drivers_7", "settings_pos", False, "")
                                Case 8
                                    station = Query.GetSetting("station8", "settings_pos", False, "")
                                    routeSeats = Query.GetSetting("win_drivers_8", "settings_pos", False, "")
                                Case 9
                                    station = Query.GetSetting("station9", "settings_pos", False, "")
                                    routeSeats = Query.GetSetting("win_drivers_9", "settings_pos", False, "")
                                Case 10
                                    station = Query.GetSetting("station10", "settings_pos", False, "")
                                    routeSeats = Query.GetSetting("win_drivers_10", "settings_pos", False, "")
                            End Select

                            ' A win_drivers setting of "Y" builds the receipt with
                            ' CreateKitchenReceiptWindows. Any other value, including empty, uses
                            ' CreateKitchenReceipt with the restaurant name.
                            If routeSeats = "Y" Then
                                receiptK(wSeat) = Order.CreateKitchenReceiptWindows(orderID, formMain._Method, wSeat + 1, station, formMain._UserID, My.Settings.terminal, kID, wExpo, invoice, 0, False, "")
                            Else
                                receiptK(wSeat) = Order.CreateKitchenReceipt(Query.GetSetting("restName", "settings_pos", False, ""), chars, orderID, formMain._Method, suffix, station, formMain._UserID, My.Settings.terminal, kID, wExpo, invoice, 0, False, "", "")
                            End If
                        Next

                        Dim printer1, printer2, printer3, printer4, printer5, printer6, printer7, printer8, printer9, printer10 As String
                        ' The ten printer names come from the settings for the current method. A
                        ' method not listed leaves all of them Nothing.
                        Select Case formMain._Method
                            Case "D"
                                printer1 = My.Settings.printer1_dinein
                                printer2 = My.Settings.printer2_dinein
                                printer3 = My.Settings.printer3_dinein
                                printer4 = My.Settings.printer4_dinein
                                printer5 = My.Settings.printer5_dinein
                                printer6 = My.Settings.printer6_dinein
                                printer7 = My.Settings.printer7_dinein
                                printer8 = My.Settings.printer8_dinein
                                printer9 = My.Settings.printer9_dinein
                                printer10 = My.Settings.printer10_dinein
                            Case "T"
                                printer1 = My.Settings.printer1_takeout
                                printer2 = My.Settings.printer2_takeout
                                printer3 = My.Settings.printer3_takeout
                                printer4 = My.Settings.printer4_takeout
                                printer5 = My.Settings.printer5_takeout
                                printer6 = My.Settings.printer6_takeout
                                printer7 = My.Settings.printer7_takeout
                                printer8 = My.Settings.printer8_takeout
                                printer9 = My.Settings.printer9_takeout
                                printer10 = My.Settings.printer10_takeout
                            Case "V"
                                printer1 = My.Settings.printer1_delivery
                                printer2 = My.Settings.printer2_delivery
                                printer3 = My.Settings.printer3_delivery
                                printer4 = My.Settings.printer4_delivery
                                printer5 = My.Settings.printer5_delivery
                                printer6 = My.Settings.printer6_delivery
                                printer7 = My.Settings.printer7_delivery
                                printer8 = My.Settings.printer8_delivery
                                printer9 = My.Settings.printer9_delivery
                                printer10 = My.Settings.printer10_delivery
                            Case "L"
                                printer1 = My.Settings.printer1_table
                                printer2 = My.Settings.printer2_table
                                printer3 = My.Settings.printer3_table
                                printer4 = My.Settings.printer4_table
                                printer5 = My.Settings.printer5_table
                                printer6 = My.Settings.printer6_table
                                printer7 = My.Settings.printer7_table
                                printer8 = My.Settings.printer8_table
                                printer9 = My.Settings.printer9_table
                                printer10 = My.Settings.printer10_table
                            Case "B"
                                printer1 = My.Settings.printer1_bar
                                printer2 = My.Settings.printer2_bar
                                printer3 = My.Settings.printer3_bar
                                printer4 = My.Settings.printer4_bar
                                printer5 = My.Settings.printer5_bar
                                printer6 = My.Settings.printer6_bar
                                printer7 = My.Settings.printer7_bar
                                printer8 = My.Settings.printer8_bar
                                printer9 = My.Settings.printer9_bar
                                printer10 = My.Settings.printer10_bar
                            Case "F"
                                printer1 = My.Settings.printer1_forhere
                                printer2 = My.Settings.printer2_forhere
                                printer3 = My.Settings.printer3_forhere
                                printer4 = My.Settings.printer4_forhere
                                printer5 = My.Settings.printer5_forhere
                                printer6 = My.Settings.printer6_forhere
                                printer7 = My.Settings.printer7_forhere
                                printer8 = My.Settings.printer8_forhere
                                printer9 = My.Settings.printer9_forhere
                                printer10 = My.Settings.printer10_forhere
                            Case "G"
                                printer1 = My.Settings.printer1_togo
                                printer2 = My.Settings.printer2_togo
                                printer3 = My.Settings.printer3_togo
                                printer4 = My.Settings.printer4_togo
                                printer5 = My.Settings.printer5_togo
                                printer6 = My.Settings.printer6_togo
                                printer7 = My.Settings.printer7_togo
                                printer8 = My.Settings.printer8_togo
                                printer9 = My.Settings.printer9_togo
                                printer10 = My.Settings.printer10_togo
                            Case "U"
                                printer1 = My.Settings.printer1_drivethru
                                printer2 = My.Settings.printer2_drivethru
                                printer3 = My.Settings.printer3_drivethru
                                printer4 = My.Settings.printer4_drivethru
                                printer5 = My.Settings.printer5_drivethru
                                printer6 = My.Settings.printer6_drivethru
                                printer7 = My.Settings.printer7_drivethru
                                printer8 = My.Settings.printer8_drivethru
                                printer9 = My.Settings.printer9_drivethru
                                printer10 = My.Settings.printer10_drivethru
                        End Select

                        ' receiptK is handed to Printers before PrintKitchen, which itself
                        ' receives only the count, the printer names, the terminal and kID.
                        Printers._Receipt = receiptK
                        Printers.PrintKitchen(My.Settings.numPrinters, printer1, printer2, printer3, printer4, printer5, printer6, printer7, printer8, printer9, printer10, My.Settings.terminal, kID, 0)

                        ' sched_print is set to 'Y' for the order after the kitchen tickets are
                        ' sent.
                        SQL = "UPDATE orders_pending SET sched_print = 'Y' WHERE id = " & orderID
                        Query.NonQuery(SQL)
                    End If

                    ' Comparison binds first, then Not, then Or, so this reads (Not method = "D")
                    ' Or method = "B" and is false only for "D". The pending order is then created
                    ' with "Y" and given the typed order number.
                    If Not formMain._Method = "D" Or formMain._Method = "B" Then
                        Order.CreatePending(orderID, formMain._Method, "Y", My.Settings.terminal, formMain._CustID, formMain._AddressID)
                        SQL = "UPDATE orders_pending SET order_num = '" & Query.EscapeString(txtOrderNum.Text) & "' WHERE id = " & orderID
                        Query.NonQuery(SQL)
                    End If
                    ' The order is closed under the tab owner when one was found, otherwise under
                    ' the signed-in user.
                    If serverID <> 0 Then
                        Order.CloseOrder(orderID, serverID, ticketID, invoice)
                    Else
                        Order.CloseOrder(orderID, formMain._UserID, ticketID, invoice)
                    End If


                    ' For a tab, open items keep it open and its total is refreshed from
                    ' Cart.GetGrandTotal. With none left, the tab is closed.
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

                    ' The change is shown the same way as in the other paths before the screen is
                    ' reset.
                    Dim formChange3 As New frmChange(Math.Abs(balance))
                    Try
                        If My.Settings.pole_display Then
                            Try
                                formMain.formLogin.tmrDemo.Enabled = True
                                VFDDisplay.Clear()
                                VFDDisplay.WriteMessage("Change", Format(Math.Abs(balance), "c"))
                            Catch
                            End Try
                        End If

                        If My.Settings.external_display Then
                            formMain.formLogin.formDisplay.ShowChange(Format(Math.Abs(balance), "c"))
                        End If

                        formChange3.ShowDialog()
                    Finally
                        formChange3.Dispose()
                        If My.Settings.pole_display Then
                            formMain.tmrChange.Enabled = True
                        End If
                    End Try

                    formMain.reringAssign = 0

                    Try
                        ' A start_order of "B" clicks the order button so a new order begins at
                        ' once. Any other value shows the tab list instead of the order type
                        ' panel.
                        If My.Settings.start_order = "B" Then
                            formMain.btnOrder.PerformClick()
                        Else
                            formMain.PopulateTabs()
                            formMain.pnlBarTabs.Visible = True
                            formMain.pnlOrderType.Visible = False
                        End If

                        formMain.BringToFront()
                    Catch
                    End Try
                    Me.Close()
                Else 'TI/DE/VE/SP/RA
                    ' If no orders_pending row exists yet, one is created with a ready time. An
                    ' unset readyDate becomes now plus the delivery minutes for "V", or the
                    ' takeout minutes otherwise; a takeout setting of 20 gives a time 20 minutes
                    ' ahead.
                    SQL = "SELECT null FROM orders_pending WHERE id = " & orderID
                    If Query.NumRows(SQL) = 0 Then
                        If formMain.readyDate = "" Then
                            If formMain._Method = "V" Then
                                SQL = "SELECT delivery FROM settings_time"
                                Dim timeInterval As Integer
                                timeInterval = Query.SelectInteger(SQL, 0)
                                formMain.readyDate = Format(Now.AddMinutes(timeInterval), "yyyyMMddHHmmss")
                            Else
                                SQL = "SELECT takeout FROM settings_time"
                                Dim timeInterval As Integer
                                timeInterval = Query.SelectInteger(SQL, 0)
                                formMain.readyDate = Format(Now.AddMinutes(timeInterval), "yyyyMMddHHmmss")
                            End If
                        End If
                        Order.CreatePending(orderID, formMain._Method, "N", My.Settings.terminal, customerID, formMain._AddressID)
                        SQL = "UPDATE orders_pending SET ready_date = '" & formMain.readyDate & "', order_num = '" & Query.EscapeString(txtOrderNum.Text) & "' WHERE id = '" & orderID & "'"
                        Query.NonQuery(SQL)
                    End If

                    ' Tickets are updated through Cart.UpdateTickets before the invoice is drawn
                    ' and the till rows are tagged.
                    Cart.UpdateTickets(orderID)
                    'assign tills to the whole ticket
                    invoice = Order.CreateInvoiceID(My.Settings.terminal)

                    mSQL = "UPDATE tills_employees SET invoice_id = '" & invoice & "' " & _
                           "WHERE " & _
                           "order_id = " & orderID & " " & _
                           "AND ticket = " & ticketID
                    mQuery.NonQuery(mSQL)

                    mSQL = "UPDATE tills_register_trans SET invoice_id = '" & invoice & "' " & _
                           "WHERE " & _
                           "order_id = " & orderID & " " & _
                           "AND ticket = " & ticketID
                    mQuery.NonQuery(mSQL)

                    SQL = "UPDATE orders_credit SET invoice_id = '" & invoice & "', " & _
                           "applied = 'Y' " & _
                           "WHERE order_id = '" & orderID & "' " & _
                           "AND invoice_id = '" & My.Settings.terminal & "'"
                    Query.NonQuery(SQL)


                    ' customerID is replaced by the customer stored on the pending order before
                    ' the order row is written.
                    SQL = "SELECT customer_id FROM orders_pending WHERE id = " & orderID
                    customerID = mQuery.SelectInteger(SQL, 0)

                    ' This order row also carries the typed order number from txtOrderNum.
                    Order.CreateOrder(orderID, invoice, formMain._UserID, customerID, cash_paid, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, formMain._Method, My.Settings.terminal, response, ticketID, formMain._AddressID, 0, 0, 0, txtOrderNum.Text, depositRedeemed, gratuityAmt, vipCarDID, ebtTaxRemoved, "")

                    If Not IsNothing(formMain.mVIPCard) Then
                        If formMain.mVIPCard._CustID <> 0 Then
                            formMain.mVIPCard.AddOrder(invoice)
                        End If
                    End If

                    If giftcardRedeemed > 0 Then
                        SQL = "UPDATE orders " & _
                            "SET giftcard_redeemed = " & giftcardRedeemed & " " & _
                            "WHERE invoice_id = " & invoice
                        Query.NonQuery(SQL)
                    End If

                    SQL = "UPDATE orders_lookup SET status = 'C' WHERE order_id = '" & orderID & "' AND ticket_id = '" & ticketID & "'"
                    Query.NonQuery(SQL)

                    Dim receiptNum As Integer
                    If credit_paid > 0 And cash_paid = 0 And check_paid = 0 And giftcard_paid = 0 Then
                        receiptNum = mQuery.GetSettingNum("receipt_final_credit", "settings_pos")
                    Else
                        receiptNum = mQuery.GetSettingNum("receipt_final", "settings_pos")
                    End If

                    receiptR = ""
                    receiptR = receiptR & Order.CreateRegisterReceipt(chars, orderID, cash_paid, credit_paid, check_paid, giftcardRedeemed, giftcert_paid, ebt_paid, balance, formMain._Method, customerID, invoice, My.Settings.terminal, formMain._AddressID, ticketID, 0, False, depositRedeemed, gc_remaining) & vbCrLf
                    SQL = "INSERT INTO orders_receipts (invoice_id, receiptR) VALUES('" & invoice & "','" & Query.EscapeString(receiptR) & "')"
                    Query.NonQuery(SQL)


                    ' The ticket is marked paid in orders_tickets before the till postings.
                    SQL = "UPDATE orders_tickets SET paid = 'Y' WHERE order_id = " & orderID & " AND ticket = " & ticketID
                    mQuery.NonQuery(SQL)
                    Dim drawerAssign As Integer
                    ' Every method except "V" posts to an assigned till unless the method is "VP"
                    ' with driver_banks at "Y"; that case goes to AddEmployeeTill.
                    If formMain._Method <> "V" Then
                        drawerAssign = Till.GetTillUser(fundsTo, My.Settings.terminal)

                        ' VB And evaluates both sides, so the driver_banks setting is read even
                        ' when no till is assigned.
                        If drawerAssign <> 0 And (formMain._Method <> "VP" Or Query.GetSetting("driver_banks", "settings_pos", False, "") <> "Y") Then
                            openDrawer = False
                            If User.HasPrivaledge("cash_drawer", formMain._UserID) Then
                                If cash_paid > 0 Then
                                    If Query.GetSetting("sale_cash", "settings_pos", False, "") = "Y" Then
                                        openDrawer = True
                                    End If
                                End If

                                If credit_paid > 0 Then
                                    If Query.GetSetting("sale_credit", "settings_pos", False, "") = "Y" Then
                                        openDrawer = True
                                    End If
                                End If

                                If check_paid > 0 Then
                                    If Query.GetSetting("sale_check", "settings_pos", False, "") = "Y" Then
                                        openDrawer = True
                                    End If
                                End If

                                If giftcard_paid > 0 Then
                                    If Query.GetSetting("sale_giftcard", "settings_pos", False, "") = "Y" Then
                                        openDrawer = True
                                    End If
                                End If
                            Else
                                openDrawer = False
                            End If

                            If openDrawer Then
                                Dim now2 As String
                                now2 = Format(Now(), "yyyyMMddHHmmss")
                                SQL = "SELECT register_id FROM tills_register WHERE till_id = '" & drawerAssign & "'"
                                If mQuery.SelectInteger(SQL, 0) = 1 Then
                                    SQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) " & _
                                            "VALUES ('" & now2 & "','" & My.Settings.drawer1 & "','D','" & My.Settings.terminal & "')"
                                ElseIf mQuery.SelectInteger(SQL, 0) = 2 Then
                                    SQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) " & _
                                            "VALUES ('" & now2 & "','" & My.Settings.drawer2 & "','D','" & My.Settings.terminal & "')"
                                End If

                                Query.NonQuery(SQL)
                            End If

                            Till.AddTill(drawerAssign, My.Settings.terminal, fundsTo, cash_paid + balance, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, invoice, orderID, ticketID)

                            If cash_tips > 0 Or credit_tips > 0 Or check_tips > 0 Or giftcard_tips > 0 Then
                                Till.AddTipsTill(drawerAssign, fundsTo, My.Settings.terminal, cash_tips, credit_tips, check_tips, giftcard_tips, gratuity, 0)
                            End If
                        Else
                            Till.AddEmployeeTill(My.Settings.terminal, fundsTo, cash_paid + balance, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, invoice, orderID, ticketID)
                            If cash_tips > 0 Or credit_tips > 0 Or check_tips > 0 Or giftcard_tips > 0 Then
                                Till.AddTipsUntilled(fundsTo, My.Settings.terminal, cash_tips, credit_tips, check_tips, giftcard_tips, invoice, gratuity, 0)
                            End If
                        End If
                    Else
                        ' For "V", nothing is posted unless cash, check or gift card is positive
                        ' and driver_banks is not "Y". A credit-only delivery, or any delivery
                        ' under driver banks, posts no till entry here. Credit is also left out of
                        ' the drawer test.
                        If (cash_paid > 0 Or check_paid > 0 Or giftcard_paid > 0) And Query.GetSetting("driver_banks", "settings_pos", False, "") <> "Y" Then
                            drawerAssign = Till.GetTillUser(fundsTo, My.Settings.terminal)
                            If drawerAssign <> 0 Then
                                openDrawer = False
                                If User.HasPrivaledge("cash_drawer", formMain._UserID) Then
                                    If cash_paid > 0 Then
                                        If Query.GetSetting("sale_cash", "settings_pos", False, "") = "Y" Then
                                            openDrawer = True
                                        End If
                                    End If

                                    If check_paid > 0 Then
                                        If Query.GetSetting("sale_check", "settings_pos", False, "") = "Y" Then
                                            openDrawer = True
                                        End If
                                    End If

                                    If giftcard_paid > 0 Then
                                        If Query.GetSetting("sale_giftcard", "settings_pos", False, "") = "Y" Then
                                            openDrawer = True
                                        End If
                                    End If
                                Else
                                    openDrawer = False
                                End If

                                If openDrawer Then
                                    Dim now2 As String
                                    now2 = Format(Now(), "yyyyMMddHHmmss")
                                    SQL = "SELECT register_id FROM tills_register WHERE till_id = '" & drawerAssign & "'"
                                    If mQuery.SelectInteger(SQL, 0) = 1 Then
                                        SQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) " & _
                                                "VALUES ('" & now2 & "','" & My.Settings.drawer1 & "','D','" & My.Settings.terminal & "')"
                                    ElseIf mQuery.SelectInteger(SQL, 0) = 2 Then
                                        SQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) " & _
                                                "VALUES ('" & now2 & "','" & My.Settings.drawer2 & "','D','" & My.Settings.terminal & "')"
                                    End If

                                    Query.NonQuery(SQL)
                                End If

                                ' cash_paid + balance nets out the change for the delivery posting
                                ' as well.
                                Till.AddTill(drawerAssign, My.Settings.terminal, fundsTo, cash_paid + balance, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, invoice, orderID, ticketID)

                                If cash_tips > 0 Or credit_tips > 0 Or check_tips > 0 Or giftcard_tips > 0 Then
                                    Till.AddTipsTill(drawerAssign, fundsTo, My.Settings.terminal, cash_tips, credit_tips, check_tips, giftcard_tips, gratuity, 0)
                                End If
                            Else
                                Till.AddEmployeeTill(My.Settings.terminal, fundsTo, cash_paid + balance, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, invoice, orderID, ticketID)

                                If cash_tips > 0 Or credit_tips > 0 Or check_tips > 0 Or giftcard_tips > 0 Then
                                    Till.AddTipsUntilled(fundsTo, My.Settings.terminal, cash_tips, credit_tips, check_tips, giftcard_tips, invoice, gratuity, 0)
                                End If
                            End If
                        End If
                    End If

                    For i As Integer = 1 To receiptNum
                        PrintCustomerReceipt()
                    Next

                    ' The kitchen window here is now plus 61 minutes instead of 30, so a ready
                    ' time 45 minutes away still prints.
                    If formMain.readyDate = "" Or formMain.readyDate < Format(Now.AddMinutes(61), "yyyyMMddHHmmss") Then
                        'kds labels
                        SQL = "SELECT MAX(order_suffix) FROM orders_kds_items WHERE order_id = '" & orderID & "'"
                        Dim orderSuffix As Integer
                        orderSuffix = mQuery.SelectInteger(SQL, 0)
                        orderSuffix = orderSuffix + 1
                        ' KDS sends follow the same rules as the bar path: both switches on,
                        ' stations 1 to 6, with an optional expo send first.
                        If Query.GetSetting("kds_system", "settings_pos", False, "") = "Y" And My.Settings.kds Then
                            If formMain._Method = "L" Then
                                Dim tableNumber As String
                                SQL = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
                                tableNumber = Query.SelectString(SQL, 0)
                                If Query.GetSettingNum("kds_expo", "settings_pos") <> 0 Then
                                    Order.SendKDSExpo(orderID, formMain._Method, tableNumber, orderSuffix, False)
                                End If

                                For i As Integer = 1 To 6
                                    Order.SendKDS(orderID, formMain._Method, i, tableNumber, orderSuffix, False)
                                Next

                            Else
                                If Query.GetSettingNum("kds_expo", "settings_pos") <> 0 Then
                                    Order.SendKDSExpo(orderID, formMain._Method, "", orderSuffix, False)
                                End If

                                For i As Integer = 1 To 6
                                    Order.SendKDS(orderID, formMain._Method, i, invoice, orderSuffix, False)
                                Next
                            End If
                        End If

                        Dim wSeat As Integer = 1
                        Dim suffix As Integer
                        Dim kID As Integer

                        ' A kitchen id is drawn the same way as in the bar path and passed to
                        ' every kitchen call below.
                        SQL = "INSERT INTO orders_kitchen_id (terminal) VALUES ('" & My.Settings.terminal & "')"
                        Query.NonQuery(SQL)

                        SQL = "SELECT MAX(kitchen_id) AS kitchen_id FROM orders_kitchen_id WHERE terminal = '" & terminal & "'"
                        kID = Query.SelectInteger(SQL, 0)
                        Dim wExpo As Integer
                        SQL = "SELECT COUNT(*) FROM pending_order WHERE (printer1 != 0 OR printer2 != 0 OR printer3 != 0) AND (printed = 'N' OR printed = 'E' OR printed = 'W' OR printed = 'X') AND id = " & orderID
                        wExpo = Query.SelectInteger(SQL, 0)


                        If Query.GetSetting("printer_expo", "settings_pos", False, "") <> "" And Query.GetSetting("expo_immediate", "settings_pos", False, "") = "Y" Then
                            Dim receiptExpo As String = ""
                            receiptExpo = Order.CreateKitchenReceiptExpo(Query.GetSetting("restName", "settings_pos", False, ""), chars, orderID, formMain._Method, "Expediter", formMain._UserID, My.Settings.terminal, kID, wExpo, invoice, 0, False, "", "")
                            Dim expoPrinter As String = Query.GetSetting("printer_expo", "settings_pos", False, "")
                            Dim esc As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
                            esc.Value = Chr(&H1B)

                            If receiptExpo <> "" Then
                                SQL = "SELECT MAX(seq_num) FROM orders_kitchen_sequence WHERE printer_name = '" & Query.EscapeString(expoPrinter) & "'"
                                Dim seq As Integer
                                seq = Query.SelectInteger(SQL, 0)
                                seq = seq + 1
                                SQL = "INSERT INTO orders_kitchen_sequence (printer_name, seq_num) VALUES ('" & Query.EscapeString(expoPrinter) & "'," & seq & ")"
                                Query.NonQuery(SQL)
                                receiptExpo = esc.Value & "|cA" & esc.Value & "|bC" & esc.Value & "|4C #" & seq & vbCrLf & receiptExpo
                                Printers.Print(Query.GetSetting("printer_expo", "settings_pos", False, ""), receiptExpo, My.Settings.terminal, "", "N", kID)
                            End If
                        End If

                        Dim station As String
                        ' Receipts are built per printer as in the bar path, with the same 1-to-10
                        ' limit on station settings.
                        For wSeat = 0 To My.Settings.numPrinters - 1

                            suffix = wSeat + 1
                            Dim routeSeats As String = "N"
                            Select Case suffix
                                Case 1
                                    station = Query.GetSetting("station1", "settings_pos", False, "")
                                    routeSeats = Query.GetSetting("win_drivers_1", "settings_pos", False, "")
                                Case 2
                                    station = Query.GetSetting("station2", "settings_pos", False, "")
                                    routeSeats = Query.GetSetting("win_drivers_2", "settings_pos", False, "")
                                Case 3
                                    station = Query.GetSetting("station3", "settings_pos", False, "")
                                    routeSeats = Query.GetSetting("win_drivers_3", "settings_pos", False, "")
                                Case 4
                                    station = Query.GetSetting("station4", "settings_pos", False, "")
                                    routeSeats = Query.GetSetting("win_drivers_4", "settings_pos", False, "")
                                Case 5
                                    station = Query.GetSetting("station5", "settings_pos", False, "")
                                    routeSeats = Query.GetSetting("win_drivers_5", "settings_pos", False, "")
                                Case 6
                                    station = Query.GetSetting("station6", "settings_pos", False, "")
                                    routeSeats = Query.GetSetting("win_drivers_6", "settings_pos", False, "")
                                Case 7
                                    station = Query.GetSetting("station7", "settings_pos", False, "")
                                    routeSeats = Query.GetSetting("win_drivers_7", "settings_pos", False, "")
                                Case 8
                                    station = Query.GetSetting("station8", "settings_pos", False, "")
                                    routeSeats = Query.GetSetting("win_drivers_8", "settings_pos", False, "")
                                Case 9
                                    station = Query.GetSetting("station9", "settings_pos", False, "")
                                    routeSeats = Query.GetSetting("win_drivers_9", "settings_pos", False, "")
                                Case 10
                                    station = Query.GetSetting("station10", "settings_pos", False, "")
                                    routeSeats = Query.GetSetting("win_drivers_10", "settings_pos", False, "")

                            End Select

                            If routeSeats = "Y" Then
                                ' Routed printers in this path use the by-seat Windows receipt
                                ' builder.
                                receiptK(wSeat) = Order.CreateKitchenReceiptWindowsBySeat(orderID, formMain._Method, wSeat + 1, station, formMain._UserID, My.Settings.terminal, kID, wExpo, invoice, 0, False, "")
                            Else
                                receiptK(wSeat) = Order.CreateKitchenReceipt(Query.GetSetting("restName", "settings_pos", False, ""), chars, orderID, formMain._Method, suffix, station, formMain._UserID, My.Settings.terminal, kID, wExpo, invoice, 0, False, "", "")
                            End If
                        Next

                        Dim printer1, printer2, printer3, printer4, printer5, printer6, printer7, printer8, printer9, printer10 As String
                        Select Case formMain._Method.trim 'sales have to deal with key "RA-STOPSALE"
                            Case "D"
                                printer1 = My.Settings.printer1_dinein
                                printer2 = My.Settings.printer2_dinein
                                printer3 = My.Settings.printer3_dinein
                                printer4 = My.Settings.printer4_dinein
                                printer5 = My.Settings.printer5_dinein
                                printer6 = My.Settings.printer6_dinein
                                printer7 = My.Settings.printer7_dinein
                                printer8 = My.Settings.printer8_dinein
                                printer9 = My.Settings.printer9_dinein
                                printer10 = My.Settings.printer10_dinein
                            Case "T"
                                printer1 = My.Settings.printer1_takeout
                                printer2 = My.Settings.printer2_takeout
                                printer3 = My.Settings.printer3_takeout
                                printer4 = My.Settings.printer4_takeout
                                printer5 = My.Settings.printer5_takeout
                                printer6 = My.Settings.printer6_takeout
                                printer7 = My.Settings.printer7_takeout
                                printer8 = My.Settings.printer8_takeout
                                printer9 = My.Settings.printer9_takeout
                                printer10 = My.Settings.printer10_takeout
                            Case "V"
                                printer1 = My.Settings.printer1_delivery
                                printer2 = My.Settings.printer2_delivery
                                printer3 = My.Settings.printer3_delivery
                                printer4 = My.Settings.printer4_delivery
                                printer5 = My.Settings.printer5_delivery
                                printer6 = My.Settings.printer6_delivery
                                printer7 = My.Settings.printer7_delivery
                                printer8 = My.Settings.printer8_delivery
                                printer9 = My.Settings.printer9_delivery
                                printer10 = My.Settings.printer10_delivery
                            Case "L"
                                printer1 = My.Settings.printer1_table
                                printer2 = My.Settings.printer2_table
                                printer3 = My.Settings.printer3_table
                                printer4 = My.Settings.printer4_table
                                printer5 = My.Settings.printer5_table
                                printer6 = My.Settings.printer6_table
                                printer7 = My.Settings.printer7_table
                                printer8 = My.Settings.printer8_table
                                printer9 = My.Settings.printer9_table
                                printer10 = My.Settings.printer10_table
                            Case "B"
                                printer1 = My.Settings.printer1_bar
                                printer2 = My.Settings.printer2_bar
                                printer3 = My.Settings.printer3_bar
                                printer4 = My.Settings.printer4_bar
                                printer5 = My.Settings.printer5_bar
                                printer6 = My.Settings.printer6_bar
                                printer7 = My.Settings.printer7_bar
                                printer8 = My.Settings.printer8_bar
                                printer9 = My.Settings.printer9_bar
                                printer10 = My.Settings.printer10_bar
                            Case "F"
                                printer1 = My.Settings.printer1_forhere
                                printer2 = My.Settings.printer2_forhere
                                printer3 = My.Settings.printer3_forhere
                                printer4 = My.Settings.printer4_forhere
                                printer5 = My.Settings.printer5_forhere
                                printer6 = My.Settings.printer6_forhere
                                printer7 = My.Settings.printer7_forhere
                                printer8 = My.Settings.printer8_forhere
                                printer9 = My.Settings.printer9_forhere
                                printer10 = My.Settings.printer10_forhere
                            Case "G"
                                printer1 = My.Settings.printer1_togo
                                printer2 = My.Settings.printer2_togo
                                printer3 = My.Settings.printer3_togo
                                printer4 = My.Settings.printer4_togo
                                printer5 = My.Settings.printer5_togo
                                printer6 = My.Settings.printer6_togo
                                printer7 = My.Settings.printer7_togo
                                printer8 = My.Settings.printer8_togo
                                printer9 = My.Settings.printer9_togo
                                printer10 = My.Settings.printer10_togo
                            Case "U"
                                printer1 = My.Settings.printer1_drivethru
                                printer2 = My.Settings.printer2_drivethru
                                printer3 = My.Settings.printer3_drivethru
                                printer4 = My.Settings.printer4_drivethru
                                printer5 = My.Settings.printer5_drivethru
                                printer6 = My.Settings.printer6_drivethru
                                printer7 = My.Settings.printer7_drivethru
                                printer8 = My.Settings.printer8_drivethru
                                printer9 = My.Settings.printer9_drivethru
                                printer10 = My.Settings.printer10_drivethru
                        End Select

                        ' The receipts are handed over before PrintKitchen runs, and sched_print
                        ' is then set for the order.
                        Printers._Receipt = receiptK
                        Printers.PrintKitchen(My.Settings.numPrinters, printer1, printer2, printer3, printer4, printer5, printer6, printer7, printer8, printer9, printer10, My.Settings.terminal, kID, 0)

                        SQL = "UPDATE orders_pending SET sched_print = 'Y' WHERE id = " & orderID
                        Query.NonQuery(SQL)
                    End If

                    ' Every method except "D" stores a ready time on the order row: the form's
                    ' readyDate when set, otherwise now plus the delivery minutes for "V" or the
                    ' takeout minutes for the rest.
                    If Not formMain._Method = "D" Then
                        If formMain.readyDate <> "" Then
                            SQL = "UPDATE orders SET ready_date = '" & formMain.readyDate & "' WHERE invoice_id = '" & invoice & "'"
                            Query.NonQuery(SQL)
                        Else
                            If formMain._Method = "V" Then
                                SQL = "SELECT delivery FROM settings_time"
                                Dim timeInterval As Integer
                                timeInterval = Query.SelectInteger(SQL, 0)
                                Dim readyDate As String = Format(Now.AddMinutes(timeInterval), "yyyyMMddHHmmss")
                                SQL = "UPDATE orders SET ready_date = '" & readyDate & "' WHERE invoice_id = '" & invoice & "'"
                                Query.NonQuery(SQL)
                            Else
                                SQL = "SELECT takeout FROM settings_time"
                                Dim timeInterval As Integer
                                timeInterval = Query.SelectInteger(SQL, 0)
                                Dim readyDate As String = Format(Now.AddMinutes(timeInterval), "yyyyMMddHHmmss")
                                SQL = "UPDATE orders SET ready_date = '" & readyDate & "' WHERE invoice_id = '" & invoice & "'"
                                Query.NonQuery(SQL)
                            End If
                        End If
                    End If

                    ' The order is closed under the server when one is set, otherwise under the
                    ' signed-in user.
                    If serverID <> 0 Then
                        Order.CloseOrder(orderID, serverID, ticketID, invoice)
                    Else
                        Order.CloseOrder(orderID, formMain._UserID, ticketID, invoice)
                    End If

                    Dim formChange3 As New frmChange(Math.Abs(balance))
                    Try
                        If My.Settings.pole_display Then
                            Try
                                formMain.formLogin.tmrDemo.Enabled = True
                                VFDDisplay.Clear()
                                VFDDisplay.WriteMessage("Change", Format(Math.Abs(balance), "c"))
                            Catch
                            End Try
                        End If

                        If My.Settings.external_display Then
                            formMain.formLogin.formDisplay.ShowChange(Format(Math.Abs(balance), "c"))
                        End If

                        formChange3.ShowDialog()
                    Finally
                        formChange3.Dispose()
                        If My.Settings.pole_display Then
                            formMain.tmrChange.Enabled = True
                        End If
                    End Try

                    formMain.reringAssign = 0

                    ' The pending order closes once no item is left 'O'. Otherwise the ticket
                    ' lists are refreshed for the next ticket.
                    SQL = "SELECT COUNT(*) FROM pending_order WHERE id = " & orderID & " AND status = 'O'"
                    If Query.SelectInteger(SQL, 0) = 0 Then
                        SQL = "UPDATE orders_pending SET status = 'C' WHERE id = " & orderID
                        Query.NonQuery(SQL)

                        If formMain._Method = "T" Or formMain._Method = "TP" Then
                            If Query.GetSetting("picked_up", "settings_pos", False, "") = "A" Then
                                SQL = "UPDATE orders_pending SET picked_up = 'Y' WHERE id = '" & orderID & "'"
                                Query.NonQuery(SQL)
                            End If

                            If Query.GetSetting("picked_up", "settings_pos", False, "") = "P" Then
                                Dim formConfirm5 As New frmConfirm("Mark order as picked up?", False, "", "")
                                Try
                                    If formConfirm5.ShowDialog() = Windows.Forms.DialogResult.Yes Then
                                        SQL = "UPDATE orders_pending SET picked_up = 'Y' WHERE id = '" & orderID & "'"
                                        Query.NonQuery(SQL)
                                    End If
                                Finally
                                    formConfirm5.Dispose()
                                End Try
                            End If
                        End If

                        ' A takeout customer flagged discard 'Y' is deleted once the order
                        ' completes.
                        If formMain._Method = "T" Then
                            SQL = "SELECT discard FROM customers WHERE customer_id = '" & customerID & "'"
                            If Query.SelectString(SQL, 0) = "Y" Then
                                SQL = "DELETE FROM customers WHERE customer_id = '" & customerID & "' AND discard = 'Y'"
                                Query.NonQuery(SQL)
                            End If
                        End If

                        ' Delivery orders move on to status 'P' right after being set to 'C'.
                        If formMain._Method = "V" Then
                            SQL = "UPDATE orders_pending SET status = 'P' WHERE id = " & orderID
                            mQuery.NonQuery(SQL)
                        End If

                        ' When createEndSlip is set, the end slip text is built for the station1
                        ' setting.
                        If formMain.createEndSlip Then
                            Dim customerCopy As String
                            customerCopy = Order.CreateEndSlip(My.Settings.terminal, formMain._UserID, Query.GetSetting("station1", "settings_pos", False, ""))
                        End If

                        ' Signing off after an order stops the sign-off timer, then hides, closes
                        ' and disposes the main form.
                        If My.Settings.sign_off_after_order Then
                            formMain.tmrSignOff.Enabled = False
                            formMain.Hide()
                            formMain.Close()
                            formMain.Dispose()
                        End If

                        ' With a start_order set and no sign-off, the screen resets for the next
                        ' order. It shows the drive-through pending panel when pnlDualDrive is
                        ' showing, and a fresh cart otherwise.
                        If My.Settings.start_order <> "" And Not My.Settings.sign_off_after_order Then
                            If formMain.pnlDualDrive.Visible = True Then
                                formMain.PopulateDrive()
                                formMain.pnlDrivePending.Visible = True
                                formMain.pnlDrivePending.BringToFront()
                                formMain.orderID = 0
                                formMain._TabID = 0
                            Else
                                formMain.pnlOrder.Visible = True
                                formMain.pnlCart.Visible = True
                                formMain.pnlCartReset()
                                formMain.lblCustomer.Text = ""
                                formMain.pnlOrderType.Visible = False
                                formMain.pnlTickets.Visible = False
                                formMain.orderID = 0
                                formMain._TabID = 0
                                formMain.readyDate = ""

                                ' A start_order of "N" leaves the method empty; any other value
                                ' becomes the new order's method.
                                If My.Settings.start_order = "N" Then
                                    formMain._Method = ""
                                Else
                                    formMain._Method = My.Settings.start_order
                                End If

                                ' The new order starts with customer 1 and newly drawn order and
                                ' unique ids before the empty cart is shown.
                                formMain._CustID = 1
                                formMain.StartNewOrder()

                                formMain.ShowOrderInfo()
                                formMain.btnQSForHere.BackgroundImage = My.Resources.qs_fh_red
                                formMain.btnQSToGo.BackgroundImage = My.Resources.qs_to_red
                                formMain.pnlOptions.Visible = False
                                formMain.orderID = Order.CreateOrderID(My.Settings.terminal)
                                formMain.uniqueID = Order.GetUniqueID(My.Settings.terminal)
                                formMain.ShowItems(formMain.dgvCart, formMain.orderID, False, False)
                            End If
                        Else
                            'take him to the order type screen
                            formMain.pnlOrder.Visible = False
                            ' With no start_order, or when signing off, the order type panel is
                            ' shown with no current order or tab.
                            formMain.pnlCart.Visible = False
                            formMain.lblCustomer.Text = ""
                            formMain.pnlOrderType.Visible = True
                            formMain.pnlTickets.Visible = False
                            formMain.orderID = 0
                            formMain._TabID = 0
                            formMain.readyDate = ""
                        End If

                        ' DialogResult is set to OK before closing so a caller showing this form
                        ' modally gets OK as the result.
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        formMain.BringToFront()
                        Me.Close()
                    Else
                        ' Tickets are still open, so the ticket list is refreshed and this form
                        ' closes without resetting the order.
                        Try
                            formMain.UpdateTicketsCheck()
                            formMain.PopulateTickets()
                            formMain.BringToFront()
                        Catch
                        End Try
                        Me.Close()
                    End If
                    'end ti/de/ve/sp/ra
                End If
            End If
        End If
    End Sub

End Class
