' Voids the completed transaction named by transInvoiceID after a confirmation, an optional
' manager password and a reason prompt. It then reverses stored-value and card payments: gift card
' transactions are marked void and their balances recalculated, and unbatched credit charges are
' voided through whichever processor the settings name. Tender totals from the employee and
' register till tables are posted back as negative amounts, and an account-charged order has its
' account balance reduced. The order, its pending order and its sales items are then marked void
' or removed, and a void register receipt is printed and stored. Form fields such as SQL, myConn,
' myReader and transID are reused from step to step, so each query string must be read before it
' is replaced.
Imports System.Data.SqlClient
Imports GalleTia
Imports MELRATRA

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub btnVoid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVoid.Click
        ' The confirmation is disposed in a Finally block, so the dialog is released whether the
        ' user confirms or the handler exits early.
        Dim confirm As New MiraZo.frmConfirm("Are you sure you want to void this transaction?", False, "", "")
        Try
            If confirm.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        Finally
            confirm.Dispose()
        End Try
        ' When the void-override setting is "Y", a password dialog must return OK before the void
        ' goes on. formLogin and this form are handed to it first. Any other setting value skips
        ' the password step entirely.
        If Query.GetSetting("override_void", "settings_pos", False, "") = "Y" Then
            Dim password As New frmPassword("Void transaction.", 0, "Main", "voids", True, "")
            password.formLogin = formLogin
            password.formMain = Me
            Try
                If password.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            Finally
                password.Dispose()
            End Try
        End If
        ' Only an explicit Cancel stops the void; any other result from the reason dialog carries
        ' on. The order notes are written later from the reason member.
        Dim reasonPrompt As New frmReason
        reasonPrompt.formMain = Me
        Try
            If reasonPrompt.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        Finally
            reasonPrompt.Dispose()
        End Try
        Dim cash_paid, check_paid, credit_paid, giftcard_paid, ebt_paid, giftcert_paid, tip, total_paid As Decimal
        Dim employee_id As Integer
        ' This query is read for three columns. Column 0 (grand_total) feeds both the notification
        ' and total_paid. Columns 1 and 2 (order_id, ticket) feed the gift card lookup below.
        SQL = "SELECT grand_total, order_id, ticket FROM orders WHERE invoice_id = '" & transInvoiceID & "'"
        Notifications.SendNotification("void", Query.SelectDecimal(SQL, 0), managerID, 0, 0D)
        ' total_paid holds the order's grand total, not a sum of tenders, and is used only to
        ' reduce an account balance further down.
        total_paid = Query.SelectDecimal(SQL, 0)
        If Query.GetSetting("giftcard_proc", "settings_pos", False, "") = "Y" Then
            ' The right-hand side is evaluated before SQL is reassigned, so order_id and ticket
            ' still come from the orders query above.
            SQL = "SELECT trans_id FROM orders_gc_trans WHERE order_id = '" & Query.SelectInteger(SQL, 1) & "' AND ticket = '" & Query.SelectInteger(SQL, 2) & "'"
            Try
                myConn = New SqlConnection(myConnString)
                myConn.Open()
                myCommand = New SqlCommand(SQL, myConn)
                myReader = myCommand.ExecuteReader
                While myReader.Read
                    ' With online gift cards enabled, the void and balance update go to a separate
                    ' database whose connection string is built from settings. Otherwise the local
                    ' Query and Cart are used. In both paths the transaction is marked 'V' before
                    ' UpdateGiftcardBalance is called for its giftcard_id.
                    If My.Settings.online_gc Then
                        Dim mySQL As String = "server=" & My.Settings.online_gc_server & ";username=" & My.Settings.online_gc_username & ";password=" & My.Settings.online_gc_password & ";database=" & My.Settings.online_gc_database
                        Dim giftcards As New AlviNia.Query(mySQL)
                        Dim gCart As New Cart(mySQL)
                        SQL = "UPDATE giftcards_trans SET status = 'V' WHERE trans_id = " & myReader.GetValue(0)
                        giftcards.NonQuery(SQL)
                        SQL = "SELECT giftcard_id FROM giftcards_trans WHERE trans_id = " & myReader.GetValue(0)
                        gCart.UpdateGiftcardBalance(giftcards.SelectInteger(SQL, 0))
                    Else
                        SQL = "UPDATE giftcards_trans SET status = 'V' WHERE trans_id = " & myReader.GetValue(0)
                        Query.NonQuery(SQL)
                        SQL = "SELECT giftcard_id FROM giftcards_trans WHERE trans_id = " & myReader.GetValue(0)
                        Cart.UpdateGiftcardBalance(Query.SelectInteger(SQL, 0))
                    End If
                End While
                myReader.Close()
                myCommand.Dispose()
                myConn.Close()
                myConn.Dispose()
            Catch ex As Exception
                ' A failure here is only shown to the user; the handler still goes on to the till,
                ' account and order updates.
                MessageBox.Show(ex.Message)
                myConn.Dispose()
            End Try
        End If

        'GET VOID INFO FROM ORDER
        SQL = "SELECT cash_paid, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, employee_id FROM tills_employees WHERE invoice_id = '" & transInvoiceID & "'"
        cash_paid = Query.SelectDecimal(SQL, 0)
        credit_paid = Query.SelectDecimal(SQL, 1)
        check_paid = Query.SelectDecimal(SQL, 2)
        giftcard_paid = Query.SelectDecimal(SQL, 3)
        giftcert_paid = Query.SelectDecimal(SQL, 4)
        ebt_paid = Query.SelectDecimal(SQL, 5)
        employee_id = Query.SelectInteger(SQL, 6)
        SQL = "SELECT cash_paid, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid FROM tills_register_trans WHERE invoice_id = '" & transInvoiceID & "'"
        cash_paid += Query.SelectDecimal(SQL, 0)
        credit_paid += Query.SelectDecimal(SQL, 1)
        check_paid += Query.SelectDecimal(SQL, 2)
        giftcard_paid += Query.SelectDecimal(SQL, 3)
        giftcert_paid += Query.SelectDecimal(SQL, 4)
        ebt_paid += Query.SelectDecimal(SQL, 5)
        ' tip starts at zero and grows only by the tip of each credit charge whose void succeeds,
        ' so a failed void leaves its tip on the till.
        tip = 0

        ' Only unbatched credit rows (batched = 'N') are sent to a processor. If the credit
        ' setting is not "Y", nothing is sent, yet credit_paid is still reversed on the till
        ' below.
        If credit_paid > 0 Then
            If Query.GetSetting("credit", "settings_pos", False, "") = "Y" Then
                SQL = "SELECT trans_id, amount, ocpp_term FROM orders_credit WHERE invoice_id = '" & transInvoiceID & "' AND batched = 'N'"
                Try
                    myConn = New SqlConnection(myConnString)
                    myConn.Open()
                    myCommand = New SqlCommand(SQL, myConn)
                    myReader = myCommand.ExecuteReader
                    While myReader.Read
                        If My.Settings.credit_processor = "OCPayment" Then
                            ' transID is a form field, overwritten for each credit row. It feeds
                            ' the processor call, the printed slip and the approved = 'V' update.
                            transID = myReader.GetValue(0)
                            Dim amount As Decimal
                            amount = myReader.GetDecimal(1)
                            Dim term As String
                            term = myReader.GetString(2)
                            Dim ocp As API = New API
                            Dim result As Boolean = False
                            Dim oConn As New SqlConnection(myConnString)
                            Dim oCmd As SqlCommand
                            Dim oReader As SqlDataReader
                            ' Each ocpp_servers row for the charge's terminal is tried in turn
                            ' until one opens a connection. result stays False if none opens or
                            ' the lookup throws, and then no void is attempted for this charge.
                            SQL = "SELECT server_path, terminal FROM ocpp_servers WHERE terminal = @terminal"
                            Try
                                oConn = New SqlConnection(myConnString)
                                oConn.Open()
                                oCmd = New SqlCommand(SQL, oConn)
                                oCmd.Parameters.AddWithValue("@terminal", term)
                                oReader = oCmd.ExecuteReader
                                While oReader.Read
                                    ocp.SetServer(oReader.GetString(0), oReader.GetString(1))
                                    If ocp.OpenConn() Then
                                        result = True
                                        Exit While
                                    End If
                                End While
                                oReader.Close()
                                oCmd.Dispose()
                                oConn.Close()
                                oConn.Dispose()
                            Catch ex As Exception
                                ErrorLog.AppEventLog(ex, SQL)
                                oConn.Dispose()
                            End Try
                            If result Then
                                Dim response As GalleTia.Response
                                response = ocp.VoidTransaction(transID, term)
                                ocp.CloseConn()
                                ' Only a trimmed status of "VOID" counts as success. Any other
                                ' status is shown with the processor's text response, and the
                                ' charge keeps its approval and tip.
                                Select Case Trim(response._status)
                                    Case "VOID"
                                        Printers.Print(My.Settings.station_printer, VoidCreditSlip(transID, amount), My.Settings.terminal, "", "Y", 0)
                                        SQL = "UPDATE orders_credit SET approved = 'V' WHERE trans_id = '" & transID & "'"
                                        Query.NonQuery(SQL)
                                        SQL = "SELECT tip FROM orders_credit WHERE trans_id = " & transID
                                        tip += Query.SelectDecimal(SQL, 0)
                                    Case Else
                                        Dim dialog As New frmDialog(response._status & " - Transaction NOT Voided." & vbCrLf & "Error Code: " & response._textResponse)
                                        Try
                                            dialog.ShowDialog()
                                        Finally
                                            dialog.Dispose()
                                        End Try
                                End Select
                            Else
                                MessageBox.Show("Can't connect to the OCPP Server that contains this transaction.")
                            End If
                        ElseIf My.Settings.credit_processor = "PCCharge" Then
                            With PCCharge
                                .Path = My.Settings.pccharge_path
                                .IPAddress = My.Settings.pccharge_ip
                                .Port = My.Settings.pccharge_port
                                ' When this check is true the handler exits at once. The till,
                                ' account, order and receipt steps below are then not performed
                                ' for this void.
                                If .PccSysExists Then
                                    MessageBox.Show("PCCharge not running", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    myReader.Close()
                                    myCommand.Dispose()
                                    myConn.Dispose()
                                    Exit Sub
                                Else
                                    .User = My.Settings.pccharge_user
                                    ' The first attempt sends command "P2" for the charge's
                                    ' TroutD, and either "REVERSED" or "CAPTURED" counts as
                                    ' success.
                                    .Command = "P2"
                                    .TimeOut = My.Settings.pccharge_timeout
                                    .Multi = My.Settings.pccharge_multi
                                    .PrintReceipts = "0"
                                    .TroutD = myReader.GetValue(0)
                                    .XMLtran = True
                                    .Send()
                                    Dim response As String = Trim(.GetResult)
                                    If response = "REVERSED" OrElse response = "CAPTURED" Then
                                        Printers.Print(My.Settings.station_printer, VoidCreditSlip(myReader.GetValue(0), myReader.GetDecimal(1)), My.Settings.terminal, "", "Y", 0)
                                        SQL = "UPDATE orders_credit SET approved = 'V' WHERE trans_id = '" & myReader.GetValue(0) & "'"
                                        Query.NonQuery(SQL)
                                        SQL = "SELECT tip FROM orders_credit WHERE trans_id = " & myReader.GetValue(0)
                                        tip += Query.SelectDecimal(SQL, 0)
                                        .DeleteUserFiles()
                                        .Clear()
                                    Else
                                        .DeleteUserFiles()
                                        .Clear()
                                        .Path = My.Settings.pccharge_path
                                        .IPAddress = My.Settings.pccharge_ip
                                        .Port = My.Settings.pccharge_port
                                        If .PccSysExists Then
                                            MessageBox.Show("PCCharge not running", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            myReader.Close()
                                            myCommand.Dispose()
                                            myConn.Dispose()
                                            Exit Sub
                                        Else
                                            .User = My.Settings.pccharge_user
                                            .Action = "3"
                                            .TimeOut = My.Settings.pccharge_timeout
                                            .Multi = My.Settings.pccharge_multi
                                            .PrintReceipts = "0"
                                            .TroutD = myReader.GetValue(0)
                                            .XMLtran = True
                                            .Send()
                                            Dim pResponse As String = Trim(.GetResult)
                                            If pResponse = "VOIDED" OrElse pResponse = "CAPTURED" Then
                                                Printers.Print(My.Settings.station_printer, VoidCreditSlip(myReader.GetValue(0), myReader.GetDecimal(1)), My.Settings.terminal, "", "Y", 0)
                                                SQL = "UPDATE orders_credit SET approved = 'V' WHERE trans_id = '" & myReader.GetValue(0) & "'"
                                                Query.NonQuery(SQL)
                                                SQL = "SELECT tip FROM orders_credit WHERE trans_id = " & myReader.GetValue(0)
                                                tip += Query.SelectDecimal(SQL, 0)
                                                .DeleteUserFiles()
                                                .Clear()
                                            Else
                                                MessageBox.Show("Error Code: " & .GetErrorCode & " " & .GetResult & vbCrLf & "Error Description: " & .GetErrorDesc, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                                .DeleteUserFiles()
                                                .Clear()
                                            End If
                                        End If
                                    End If
                                End If
                            End With
                        End If
                    End While
                    myReader.Close()
                    myCommand.Dispose()
                    myConn.Close()
                    myConn.Dispose()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    myConn.Dispose()
                End Try
            End If
        End If

        ' Amounts are posted negated so they offset the original sale; for example, credit_paid
        ' 20.00 posts -20.00 and tip 3.00 posts -3.00. With has_till set and a nonzero till for
        ' userID on this terminal, they go to that till. Otherwise they go to the employee
        ' recorded on the sale.
        Dim tillManager As New Tills(myConnString)
        If My.Settings.has_till Then
            tillID = tillManager.GetTillUser(userID, My.Settings.terminal)
            If tillID <> 0 Then
                tillManager.AddTill(tillID, My.Settings.terminal, userID, -cash_paid, -credit_paid, -check_paid, -giftcard_paid, -giftcert_paid, -ebt_paid, transInvoiceID, transOrderID, ticketID)
                tillManager.AddTipsTill(tillID, userID, My.Settings.terminal, 0, -tip, 0, 0, False, 0)
            Else
                tillManager.AddEmployeeTill(My.Settings.terminal, employee_id, -cash_paid, -credit_paid, -check_paid, -giftcard_paid, -giftcert_paid, -ebt_paid, transInvoiceID, transOrderID, ticketID)
                tillManager.AddTipsUntilled(employee_id, My.Settings.terminal, 0, -tip, 0, 0, 0, False, 0)
            End If
        Else
            tillManager.AddEmployeeTill(My.Settings.terminal, employee_id, -cash_paid, -credit_paid, -check_paid, -giftcard_paid, -giftcert_paid, -ebt_paid, transInvoiceID, transOrderID, ticketID)
            tillManager.AddTipsUntilled(employee_id, My.Settings.terminal, 0, -tip, 0, 0, 0, False, 0)
        End If

        'DEDUCT AR IF INV
        SQL = "SELECT status FROM orders WHERE invoice_id = '" & transInvoiceID & "'"
        ' Status "A" is an order charged to an account. The balance drops by the grand total:
        ' balance 150.00 with grand_total 40.00 leaves 110.00.
        If Query.SelectString(SQL, 0) = "A" Then
            Dim account_id As Integer
            SQL = "SELECT account_id FROM accounts_order2account WHERE invoice_id = '" & transInvoiceID & "'"
            account_id = Query.SelectInteger(SQL, 0)
            SQL = "UPDATE accounts SET account_balance = (account_balance - " & total_paid & ") WHERE account_id = " & account_id
            Query.NonQuery(SQL)
            ' The order's link to the account is removed once its grand total has been taken off
            ' the balance.
            SQL = "DELETE FROM accounts_order2account WHERE invoice_id = " & transInvoiceID
            Query.NonQuery(SQL)
        End If

        'UPDATE ORDER AND SEND RECEIPT TO PRINTER
        SQL = "UPDATE orders SET status = 'V', manager_id = '" & managerID & "', notes = '" & Query.EscapeString(reason) & "' WHERE invoice_id = '" & transInvoiceID & "'"
        Query.NonQuery(SQL)

        'VOID PENDING ORDER
        SQL = "SELECT employee_id, order_id, terminal, method, customer_id, ticket FROM orders WHERE invoice_id = '" & transInvoiceID & "'"
        ' The update goes in SQL2 so that SQL keeps this orders select, whose columns are reused
        ' for the receipt below. The pending order is matched on id = order_id (column 1) and the
        ' ticket (column 5).
        Dim SQL2 As String = "UPDATE pending_order SET status = 'V' WHERE id = " & Query.SelectInteger(SQL, 1) & " AND ticket = " & Query.SelectInteger(SQL, 5)
        Query.NonQuery(SQL2)

        ' The invoice's sales item rows are removed outright rather than flagged.
        SQL2 = "DELETE FROM sales_items WHERE invoice_id = " & transInvoiceID
        Query.NonQuery(SQL2)

        Dim orderManager As New Orders(myConnString)
        ' The void receipt is built from the summed tender amounts plus order_id, method,
        ' customer_id and terminal read from the select still held in SQL.
        Dim rr As String = orderManager.CreateRegisterReceipt(chars, Query.SelectInteger(SQL, 1), cash_paid, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, 0, Query.SelectString(SQL, 3), Query.SelectInteger(SQL, 4), transInvoiceID, Query.SelectString(SQL, 2), 0, 1, 0, True, 0, 0)
        Dim receiptPrinter As New Printer(myConnString)
        Dim voidPrint = receiptPrinter.Print(My.Settings.station_printer, rr, My.Settings.terminal, "", "Y", 0)
        ' A non-empty string from Print is shown as a message. By this point the order and
        ' payments are already voided, so a print problem does not undo the void.
        If Not voidPrint = "" Then
            MessageBox.Show(voidPrint)
        End If

        ' The receipt text is escaped before it is stored in receiptR for this invoice.
        SQL = "UPDATE orders_receipts SET receiptR = '" & Query.EscapeString(rr) & "' WHERE invoice_id = " & transInvoiceID
        Query.NonQuery(SQL)

        'UPDATE TRANSACTION DETAIL
        ShowTransDetail(transInvoiceID)

    End Sub

End Class
