' Handles the save-and-print button of the main order form, with one path for an edited order and,
' for a new one, separate paths for method code "U", for "B" tabs and for all other method codes.
' Each path writes order state through the shared SQL string and Query helpers, sends items with
' SendKitchen, prints through Printers.Print and then resets the form's panels and its order
' fields. The form fields editOrder, method, orderID, tabID, customerID, addressID and readyDate
' choose the path and are cleared at the end, so the next order starts from a known state.
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Management
Imports System.Net
Imports System.Xml
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Math
Imports System.Drawing.Imaging
Imports mshtml
Imports OCPayments
Imports OCPayments.Classes
Imports OCPayments.Classes.Requests
Imports OCPayments.Classes.Responses
Imports OCPayments.Enumerations
Partial Public Class frmMain

#Region " Save & Print Order Button "

    ''' <summary>
    ''' Branches first on editOrder, then on method. Several branches Exit Sub after a dialog is
    ''' declined, and rows written before that point stay written.
    ''' </summary>
    Private Sub btnSavePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSavePrint.Click
        If editOrder = False Then
            If method = "U" Then
                ' Flags the pending_order rows when either the local override setting or the "I"
                ' value of override_remove_item is set. This runs before the required-field check,
                ' so the flag is written even when the check below stops the save.
                If My.Settings.remove_override = True Or Query.GetSetting("override_remove_item", "settings_pos", False, "") = "I" Then
                    SQL = "UPDATE pending_order SET remove = 'Y' WHERE id = '" & orderID & "'"
                    Query.NonQuery(SQL)
                End If

                ' CheckRequired returns an empty string when nothing is missing. Otherwise its
                ' text is shown and nothing further is saved or sent.
                Dim requiredErr As String = CheckRequired(False)
                If requiredErr <> "" Then
                    Dim dlgError As New frmDialog(requiredErr)
                    Try
                        dlgError.ShowDialog()
                    Finally
                        dlgError.Dispose()
                    End Try
                    Exit Sub
                End If

                ' A readyDate already chosen is kept. Only an empty one is computed from the
                ' minute offsets in settings_time.
                If readyDate = "" Then
                    Dim minutes As Integer
                    If method = "V" Then
                        SQL = "SELECT delivery FROM settings_time"
                        minutes = Query.SelectInteger(SQL, 0)
                    Else
                        SQL = "SELECT takeout FROM settings_time"
                        minutes = Query.SelectInteger(SQL, 0)
                    End If
                    ' For example, an offset of 20 minutes at 14:05:30 gives a string ending in
                    ' "142530", the fixed-width yyyyMMddHHmmss form written to ready_date.
                    readyDate = Format(Now.AddMinutes(minutes), "yyyyMMddHHmmss")
                End If

                ' Creates the orders_pending row only if none exists, so the UPDATE below always
                ' has a row to change and a second save does not add a duplicate.
                SQL = "SELECT null FROM orders_pending WHERE id = " & orderID
                If Query.NumRows(SQL) = 0 Then
                    Order.CreatePending(orderID, method, "N", My.Settings.terminal, customerID, addressID)
                End If

                ' The order number text is escaped before it goes into the statement, and the
                ' customer is written again in case it changed after the pending row was created.
                SQL = "UPDATE orders_pending SET ready_date = '" & readyDate & "', order_num = '" & Query.EscapeString(txtOrderNum.Text) & "', customer_id = " & customerID & " WHERE id = '" & orderID & "'"
                Query.NonQuery(SQL)

                ' Tickets are updated before SendKitchen so the kitchen send sees the current
                ' ticket assignment.
                Cart.UpdateTickets(orderID)
                SendKitchen(orderID, "")

                Dim orderMessage As New frmDialog("Order Submitted.")
                Try
                    orderMessage.ShowDialog()
                Finally
                    orderMessage.Dispose()
                    ' Placed in Finally so the pole-display timer starts even if the dialog
                    ' throws.
                    If My.Settings.pole_display = True Then
                        tmrChange.Enabled = True
                    End If
                End Try

                ' Clears the ready date so the next order computes a fresh one, then hides every
                ' order panel before showing the cart again for a new order.
                readyDate = ""
                btnTables.Visible = False
                btnSendKit.Visible = False
                btnManage.Visible = False
                btnBarSelectTable.Visible = False
                pnlTickets.Visible = False
                pnlOrder.Visible = False
                btnSaveOrder.Visible = False
                btnSendForHere.Visible = False
                btnSendDT.Visible = False
                btnSendKit.Visible = False
                pnlCart.Visible = False
                pnlKitchen.Visible = False
                pnlOrderType.Visible = False
                pnlCartReset()
                pnlCPanel.Visible = False
                pnlTakeoutPending.Visible = False
                pnlDelivery.Visible = False
                pnlOrder.Visible = True
                btnCurrentOrder.Visible = False
                pnlCart.Visible = True
                pnlCartReset()
                ' A new order ID and unique ID are drawn for this terminal, and the customer goes
                ' back to 1, which the code uses as the default customer.
                Dim orderCls As New MELRATRA.Orders(myConnString)
                orderID = orderCls.CreateOrderID(My.Settings.terminal)
                uniqueID = orderCls.GetUniqueID(My.Settings.terminal)
                customerID = 1

                ' A start_order of "N" leaves no default method. Any other value preselects that
                ' method for the next order.
                If My.Settings.start_order = "N" Then
                    method = ""
                Else
                    method = My.Settings.start_order
                End If

                addressID = 0
                catNum = 1
                StartNewOrder()
                pnlOrderType.Visible = False
                ticketID = 1
                btnQSForHere.Tag = "btnColorRed"
                btnQSToGo.Tag = "btnColorRed"
                frmLogin.applyButtonTheme(btnQSForHere)
                frmLogin.applyButtonTheme(btnQSToGo)
                btnTIcket.Text = 1
                btnTicketShow.Text = "Ticket #" & ticketID
                ShowItems(dgvCart, orderID, False, False)
                btnCheckout.Visible = True
                ' The Save button is shown only when a default start method exists and it is none
                ' of "U", "F" or "G".
                If method <> "U" And method <> "F" And method <> "G" And My.Settings.start_order <> "N" Then
                    btnSaveOrder.Visible = True
                End If
                pnlOptions.Visible = False
                With btnSchedule
                    .Tag = "btnColorOrange"
                    .Enabled = True
                    frmLogin.applyButtonTheme(btnSchedule)
                End With
            ElseIf method = "B" Then
                ' Unlike the "U" path, a failed check here skips the rest through the Else instead
                ' of exiting.
                Dim requiredErr As String = CheckRequired(False)
                If requiredErr <> "" Then
                    Dim dlgError As New frmDialog(requiredErr)
                    Try
                        dlgError.ShowDialog()
                    Finally
                        dlgError.Dispose()
                    End Try
                Else

                    If My.Settings.remove_override = True Or Query.GetSetting("override_remove_item", "settings_pos", False, "") = "I" Then
                        SQL = "UPDATE pending_order SET remove = 'Y' WHERE id = '" & orderID & "'"
                        Query.NonQuery(SQL)
                    End If

                    ' Only a tab not yet saved goes through card authorization and naming. A tab
                    ' saved earlier goes straight to the kitchen send and the total update.
                    SQL = "SELECT saved FROM orders_tabs WHERE tab_id = " & tabID
                    If Query.SelectString(SQL, 0) = "N" Then

                        ' When card authorization is enabled and AuthCard fails, the tab is saved
                        ' only if the user chooses to skip and then passes the override password.
                        ' Declining at either step exits with the tab left unsaved.
                        If Query.GetSetting("credit_auth", "settings_pos", False, "") = "Y" Then
                            If AuthCard() = False Then
                                Dim qskipDlg As New frmConfirm("Would you like to skip authorization on this order?", False, "", "")
                                Try
                                    If qskipDlg.ShowDialog() = Windows.Forms.DialogResult.Yes Then
                                        Dim qskipPass As New frmPassword("Override Credit Authorization?", 0, "Credit", "override_auth", True, "")
                                        qskipPass.formLogin = formLogin
                                        qskipPass.formMain = Me
                                        Try
                                            If qskipPass.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                                                Exit Sub
                                            End If
                                        Finally
                                            qskipPass.Dispose()
                                        End Try
                                    Else
                                        Exit Sub
                                    End If
                                Finally
                                    qskipDlg.Dispose()
                                End Try
                            End If
                        End If

                        ' With a nonzero troutID the tab name dialog must return OK or the save
                        ' stops. Otherwise the on-screen keyboard fills txtBarTabName and its
                        ' result is not checked.
                        If troutID <> 0 Then
                            Dim frmTab As New frmTabName
                            frmTab.txtBox = txtBarTabName
                            Try
                                If frmTab.ShowDialog <> Windows.Forms.DialogResult.OK Then
                                    Exit Sub
                                End If
                            Finally
                                frmTab.Dispose()
                            End Try
                        Else
                            Dim dlgKey As New frmKeyboard
                            dlgKey.textBox = txtBarTabName
                            Try
                                dlgKey.ShowDialog()
                            Finally
                                dlgKey.Dispose()
                            End Try
                        End If
                        ' Stores the tab name and troutID and marks the tab saved and open, so
                        ' later saves of this tab skip the block above.
                        SQL = "UPDATE orders_tabs SET troutID = " & troutID & ", customer_fname = '" & Query.EscapeString(txtBarTabName.Text) & "', saved = 'Y', status = 'O' WHERE tab_id = " & tabID
                        Query.NonQuery(SQL)
                    End If


                    ' Open items are counted after the kitchen send. With none left, the tab is
                    ' closed with a zero total, matched by order_id. Tickets are updated first,
                    ' as in the other paths, so each open ticket prints below.
                    Cart.UpdateTickets(orderID)
                    ' SendKitchen runs before the open-item count, so the count reflects the state
                    ' after items are sent.
                    SendKitchen(orderID, "")
                    SQL = "SELECT itemID FROM pending_order WHERE id = '" & orderID & "' AND status = 'O'"
                    If Query.NumRows(SQL) = 0 Then
                        SQL = "UPDATE orders_tabs SET total = '0', status = 'C' WHERE order_id = '" & orderID & "'"
                        Query.NonQuery(SQL)

                    Else
                        ' LoadCart fills cartItems and cartOptions, which GetGrandTotal then reads
                        ' to compute the stored tab total.
                        Cart.LoadCart(cartItems, cartOptions, orderID)
                        SQL = "UPDATE orders_tabs SET total = '" & CDec(Cart.GetGrandTotal(orderID, cartItems, cartOptions, 0)) & "', status = 'O' WHERE tab_id = '" & tabID & "'"
                        Query.NonQuery(SQL)

                    End If


                    'Print
                    SQL = "SELECT ticket FROM orders_tickets WHERE order_id = " & orderID & " AND paid = 'N'"
                    ' Reads each unpaid ticket of the order on the form's shared connection,
                    ' reader and command fields. For each one it builds a ticket receipt with the
                    ' configured gratuity amount and prints it to the station printer.
                    Try
                        myConn = New SqlConnection(myConnString)
                        myConn.Open()
                        myCommand = New SqlCommand(SQL, myConn)
                        myReader = myCommand.ExecuteReader()
                        While myReader.Read
                            ' The ticket number read here is used both to build the receipt and to
                            ' find that ticket's lookup_id.
                            Dim reprintTick As Integer = myReader.GetValue(0)
                            Dim receipt As String = Order.CreateTicket(1, orderID, reprintTick, My.Settings.terminal, userID, tableID, 0, 0, 0, Query.GetSettingNum("gratuity_amt", "settings_pos"))

                            ' SQL is reassigned inside the loop, so an error logged below carries
                            ' the last statement built, not necessarily the ticket query.
                            SQL = "SELECT lookup_id FROM orders_lookup WHERE order_id = '" & orderID & "' AND ticket_id = '" & reprintTick & "'"
                            ' With either prompt setting on, each ticket is printed only if the
                            ' user answers Yes. Otherwise a notice is shown and then every ticket
                            ' prints.
                            If Query.GetSetting("prompt_receipt", "settings_pos", False, "") = "Y" Or Query.GetSetting("prompt_bar_print", "settings_pos", False, "") = "Y" Then

                                Dim promptPrintDlg As New frmConfirm("The tab has been saved.  Print receipt?", False, "", "")
                                Try
                                    If promptPrintDlg.ShowDialog = Windows.Forms.DialogResult.Yes Then
                                        ' The lookup_id for this ticket is queried at print time
                                        ' and passed as the print's lookup number.
                                        Printers.Print(My.Settings.station_printer, receipt, My.Settings.terminal, Query.SelectInteger(SQL, 0), "Y", 0)
                                    End If
                                Finally
                                    promptPrintDlg.Dispose()
                                End Try
                            Else
                                Dim printDlg As New frmDialog("The tab has been saved!")
                                Try
                                    printDlg.ShowDialog()
                                Finally
                                    printDlg.Dispose()
                                End Try

                                Printers.Print(My.Settings.station_printer, receipt, My.Settings.terminal, Query.SelectInteger(SQL, 0), "Y", 0)
                            End If
                        End While
                        myReader.Close()
                        myCommand.Dispose()
                        myConn.Close()
                    Catch ex As Exception
                        ' Any failure while reading or printing is logged with the current SQL
                        ' text, and the remaining tickets are not printed.
                        ErrorLog.AppEventLog(ex, SQL)
                    Finally
                        ' Dispose runs in Finally so the connection is released even when Close
                        ' was skipped by an exception.
                        myConn.Dispose()
                    End Try

                    ' Returns to the bar tab list, refreshes it and clears tabID and orderID so no
                    ' tab stays selected.
                    pnlOrder.Visible = False
                    btnSaveOrder.Visible = False
                    btnSendForHere.Visible = False
                    btnSendDT.Visible = False
                    btnSendKit.Visible = False
                    pnlCart.Visible = False
                    btnCurrentOrder.Visible = True
                    pnlBarTabs.Visible = True
                    PopulateTabs()
                    tabID = 0
                    orderID = 0
                End If
            Else
                ' Covers every method code other than "U" and "B" on a new order. Any answer but
                ' Yes exits before anything is written.
                Dim noprintSub As New frmConfirm("Submitting order to kitchen without payment." & vbCrLf & "Do you wish to continue?", False, "", "")
                Try
                    If noprintSub.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                        Exit Sub
                    End If
                Finally
                    noprintSub.Dispose()
                End Try

                ' The new lookup_id is one above the highest among open rows. If that highest is
                ' 41, this order gets 42, and the same value is passed to the receipt print below.
                SQL = "SELECT MAX(lookup_id) FROM orders_lookup WHERE eod_status = 'O'"
                Dim lookUpID As Integer = Query.SelectInteger(SQL, 0) + 1
                SQL = "INSERT INTO orders_lookup (lookup_id, order_id, method, ticket_id) VALUES (" & lookUpID & "," & orderID & ",'" & method & "', '" & ticketID & "')"
                Query.NonQuery(SQL)
                ' Loaded with any stored order number, so the number prompt below starts empty
                ' only when none is stored. The same text is written as order_num further down.
                SQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
                txtOrderNum.Text = Query.SelectString(SQL, 0)

                Dim ordernumb As String
                ' Maps the method code to the setting that says whether an order number must be
                ' entered.
                Select Case method
                    Case "T"
                        ordernumb = "takeout_number"
                    Case "V"
                        ordernumb = "delivery_number"
                    Case "D"
                        ordernumb = "dinein_number"
                    Case "B"
                        ordernumb = "bar_number"
                End Select

                ' The number pad is shown only when the setting is "Y" and no number is stored
                ' yet. It writes straight into txtOrderNum, which is saved below.
                If Query.GetSetting(ordernumb, "settings_pos", False, "") = "Y" Then
                    SQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
                    If Query.SelectString(SQL, 0) = "" Then
                        Dim dlgNumpad As New frmNumPad("Enter Order Number", False, False)
                        dlgNumpad.textBox = txtOrderNum
                        Try
                            dlgNumpad.ShowDialog()
                        Finally
                            dlgNumpad.Dispose()
                        End Try
                    End If

                End If

                ' Same ready-time rule as the "U" path: the delivery offset for "V", and the
                ' takeout offset for every other code.
                If readyDate = "" Then
                    Dim minutes As Integer
                    If method = "V" Then
                        SQL = "SELECT delivery FROM settings_time"
                        minutes = Query.SelectInteger(SQL, 0)
                    Else
                        SQL = "SELECT takeout FROM settings_time"
                        minutes = Query.SelectInteger(SQL, 0)
                    End If
                    readyDate = Format(Now.AddMinutes(minutes), "yyyyMMddHHmmss")
                End If

                ' Ensures the pending row exists before the UPDATE, exactly as in the "U" path.
                SQL = "SELECT null FROM orders_pending WHERE id = " & orderID
                If Query.NumRows(SQL) = 0 Then
                    Order.CreatePending(orderID, method, "N", My.Settings.terminal, customerID, addressID)
                End If

                SQL = "UPDATE orders_pending SET ready_date = '" & readyDate & "', order_num = '" & Query.EscapeString(txtOrderNum.Text) & "', customer_id = " & customerID & " WHERE id = '" & orderID & "'"
                Query.NonQuery(SQL)

                ' Tickets are updated before the receipt is built, and here the receipt prints
                ' before the kitchen send.
                Cart.UpdateTickets(orderID)

                ' With a prompt setting on, the receipt prints only on Yes. Otherwise it always
                ' prints, built from the current pending order and tagged with the lookUpID
                ' created above.
                If Query.GetSetting("prompt_receipt", "settings_pos", False, "") = "Y" Or Query.GetSetting("prompt_bar_print", "settings_pos", False, "") = "Y" Then
                    Dim promptPrintDlg As New frmConfirm("Print receipt?", False, "", "")
                    Try
                        If promptPrintDlg.ShowDialog = Windows.Forms.DialogResult.Yes Then
                            Printers.Print(My.Settings.station_printer, Order.CreateTempReceipt(orderID, My.Settings.terminal, method, customerID, addressID), My.Settings.terminal, lookUpID, "Y", 0)
                        End If
                    Finally
                        promptPrintDlg.Dispose()
                    End Try
                Else
                    Printers.Print(My.Settings.station_printer, Order.CreateTempReceipt(orderID, My.Settings.terminal, method, customerID, addressID), My.Settings.terminal, lookUpID, "Y", 0)
                End If

                ' The kitchen send follows printing, so a printing dialog that is declined still
                ' lets the order go to the kitchen.
                SendKitchen(orderID, "")

                Dim orderMessage As New frmDialog("Order Submitted.")
                Try
                    orderMessage.ShowDialog()
                Finally
                    orderMessage.Dispose()
                    If My.Settings.pole_display = True Then
                        tmrChange.Enabled = True
                    End If
                End Try

                ' Resets the form to the order-type choice and clears orderID, readyDate and the
                ' customer label for the next order.
                pnlOrder.Visible = False
                btnSaveOrder.Visible = False
                btnSendForHere.Visible = False
                btnSendDT.Visible = False
                btnSendKit.Visible = False
                pnlCart.Visible = False
                lblCustomer.Text = ""
                pnlOrderType.Visible = True
                btnCurrentOrder.Visible = False
                orderID = 0
                readyDate = ""
                Me.BringToFront()
            End If


        Else
            ' Edit path: re-applies the remove flag, sends changes to the kitchen and refreshes
            ' the customer on the pending row. For "T", "V" and "D" it then rebuilds the stored
            ' receipt.
            If My.Settings.remove_override = True Or Query.GetSetting("override_remove_item", "settings_pos", False, "") = "I" Then
                SQL = "UPDATE pending_order SET remove = 'Y' WHERE id = '" & orderID & "'"
                Query.NonQuery(SQL)
            End If
            SendKitchen(orderID, "")
            SQL = "SELECT lookup_id FROM orders_lookup WHERE order_id = '" & orderID & "'"
            ' The lookup_id is read as a string here and passed later as the print's lookup
            ' number.
            Dim printLookUp As String = Query.SelectString(SQL, 0)

            SQL = "UPDATE orders_pending SET customer_id = " & customerID & " WHERE id = '" & orderID & "'"
            Query.NonQuery(SQL)

            ' This invoice query is consumed inside each branch. In the UPDATE below,
            ' SelectInteger runs on it before SQL is reassigned, which is how the invoice_id gets
            ' into the WHERE clause.
            SQL = "SELECT invoice_id FROM orders WHERE order_id = '" & orderID & "'"
            If method = "T" Then
                ' Takeout builds its receipt with address 0, while the "V" branch passes
                ' addressID.
                Dim returnReceipt As String = Order.CreateTempReceipt(orderID, My.Settings.terminal, method, customerID, 0)
                ' The rebuilt receipt is stored in orders_receipts before any print prompt, so
                ' declining the print still keeps the updated receipt.
                SQL = "UPDATE orders_receipts SET receiptR = '" & Query.EscapeString(returnReceipt) & "' WHERE invoice_id = '" & Query.SelectInteger(SQL, 0) & "'"
                Query.NonQuery(SQL)
                PopulateTakeout()
                pnlOrder.Visible = False
                btnSaveOrder.Visible = False
                btnSendForHere.Visible = False
                btnSendDT.Visible = False
                btnSendKit.Visible = False
                btnCurrentOrder.Visible = True
                pnlCart.Visible = False
                pnlTakeoutPending.Visible = True
                ' orderID is cleared only after the receipt was built from it, and the print call
                ' below uses the saved receipt text instead.
                orderID = 0
                ' With prompt_receipt on, declining exits without printing. With it off, the
                ' receipt always prints.
                If Query.GetSetting("prompt_receipt", "settings_pos", False, "") = "Y" Then
                    Dim rePrintDlg As New frmConfirm("Print Takeout Receipt?", False, "", "")
                    Try
                        If rePrintDlg.ShowDialog <> Windows.Forms.DialogResult.Yes Then
                            Exit Sub
                        End If
                    Finally
                        rePrintDlg.Dispose()
                    End Try
                End If
                Printers.Print(My.Settings.station_printer, returnReceipt, My.Settings.terminal, printLookUp, "Y", 0)
            ElseIf method = "V" Then
                ' Same sequence as takeout, except the receipt includes addressID and the delivery
                ' list is refreshed and shown.
                Dim returnReceipt As String = Order.CreateTempReceipt(orderID, My.Settings.terminal, method, customerID, addressID)
                SQL = "UPDATE orders_receipts SET receiptR = '" & Query.EscapeString(returnReceipt) & "' WHERE invoice_id = '" & Query.SelectInteger(SQL, 0) & "'"
                Query.NonQuery(SQL)
                PopulateDelivery()
                pnlOrder.Visible = False
                btnSaveOrder.Visible = False
                btnSendForHere.Visible = False
                btnSendDT.Visible = False
                btnSendKit.Visible = False
                btnCurrentOrder.Visible = True
                pnlCart.Visible = False
                pnlDelivery.Visible = True
                orderID = 0
                If Query.GetSetting("prompt_receipt", "settings_pos", False, "") = "Y" Then
                    Dim rePrintDlg As New frmConfirm("Print Takeout Receipt?", False, "", "")
                    Try
                        If rePrintDlg.ShowDialog <> Windows.Forms.DialogResult.Yes Then
                            Exit Sub
                        End If
                    Finally
                        rePrintDlg.Dispose()
                    End Try
                End If
                Printers.Print(My.Settings.station_printer, returnReceipt, My.Settings.terminal, printLookUp, "Y", 0)
            ElseIf method = "D" Then
                ' Dine-in follows the takeout sequence with address 0 and returns to the dine-in
                ' list.
                Dim returnReceipt As String = Order.CreateTempReceipt(orderID, My.Settings.terminal, method, customerID, 0)
                SQL = "UPDATE orders_receipts SET receiptR = '" & Query.EscapeString(returnReceipt) & "' WHERE invoice_id = '" & Query.SelectInteger(SQL, 0) & "'"
                Query.NonQuery(SQL)
                PopulateDineIn()
                pnlOrder.Visible = False
                btnSaveOrder.Visible = False
                btnSendForHere.Visible = False
                btnSendDT.Visible = False
                btnSendKit.Visible = False
                btnCurrentOrder.Visible = True
                pnlCart.Visible = False
                pnlDineIn.Visible = True
                orderID = 0
                If Query.GetSetting("prompt_receipt", "settings_pos", False, "") = "Y" Then
                    Dim rePrintDlg As New frmConfirm("Print Takeout Receipt?", False, "", "")
                    Try
                        If rePrintDlg.ShowDialog <> Windows.Forms.DialogResult.Yes Then
                            Exit Sub
                        End If
                    Finally
                        rePrintDlg.Dispose()
                    End Try

                End If
                Printers.Print(My.Settings.station_printer, returnReceipt, My.Settings.terminal, printLookUp, "Y", 0)
            ElseIf method = "U" Then
                ' For "U" no receipt is rebuilt or printed. The list is refreshed and orderID
                ' cleared.
                PopulateDrive()
                pnlOrder.Visible = False
                btnSaveOrder.Visible = False
                btnSendForHere.Visible = False
                btnSendDT.Visible = False
                btnSendKit.Visible = False
                btnCurrentOrder.Visible = True
                pnlCart.Visible = False
                pnlDrivePending.Visible = True
                orderID = 0
            End If

        End If
    End Sub

#End Region

End Class
