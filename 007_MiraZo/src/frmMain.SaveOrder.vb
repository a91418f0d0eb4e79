' Handles saving the current order from the main form, and the work depends on whether an existing
' order is being edited and on which order type is in the shared method field. New submissions
' write the ready date, order number and customer to orders_pending, send the items through
' SendKitchen, and then reset the screen. Bar tabs write their name, total and status to
' orders_tabs. Edits rebuild and store the receipt text and return to the matching pending-orders
' panel. All branches read and write the form's fields (orderID, method, readyDate, customerID,
' addressID, tabID), so those fields must describe the order being saved before the click arrives.
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports System.Xml

Partial Public Class frmMain
    Inherits Form

    ''' <summary>
    ''' Runs in one of three ways when not editing, chosen by method: "U", "B", and any other value.
    ''' When editing, every type first goes through the shared kitchen send, and then branches by
    ''' type. The shared SQL field is overwritten by each statement, so it only ever holds the most
    ''' recent query.
    ''' </summary>
    Private Sub btnSaveOrder_Click(sender As Object, e As EventArgs) Handles btnSaveOrder.Click
        '----Determine Whether the form is set to EDIT or SUBMIT ----
        If Not editOrder Then
            '---- This section displays if the form is a SUBMISSION ----
            If method = "U" Then
                '-----------------------------------------------------------------------------
                '----Opens the remove pending item if its disabled by the admin options-------
                If My.Settings.remove_override Or Query.GetSetting("override_remove_item", "settings_pos", False, "") = "I" Then
                    ' Marks every pending_order row of this order as removable. The local
                    ' remove_override setting or a database value of "I" for override_remove_item
                    ' is enough to turn it on.
                    SQL = "UPDATE pending_order SET remove = 'Y' WHERE id = '" & orderID & "'"
                    Query.NonQuery(SQL)
                End If
                '----------------------------------------------------------

                '----Send the Order ----
                Dim reqMessage As String = CheckRequired(False)
                ' CheckRequired returns an empty string when nothing is missing. Any other text is
                ' shown to the user and the save stops before anything is written for the order.
                If reqMessage <> "" Then
                    Using newDialog As New frmDialog(reqMessage)
                        newDialog.ShowDialog()
                    End Using

                    Return
                End If

                '---- No time has been selected for this order, default to configured
                If readyDate = "" Then
                    ' The default ready time is a number of minutes read from settings_time and
                    ' added to the current time. For example, a value of 20 at 14:05:00 gives a
                    ' readyDate whose last six digits are 142500.
                    Dim rdyTime As Integer
                    If method = "V" Then
                        SQL = "SELECT delivery FROM settings_time"
                        rdyTime = Query.SelectInteger(SQL, 0)
                    Else
                        SQL = "SELECT takeout FROM settings_time"
                        rdyTime = Query.SelectInteger(SQL, 0)
                    End If
                    readyDate = Format(Now.AddMinutes(rdyTime), "yyyyMMddHHmmss")
                End If

                '---- Assign The Order Number ----
                SQL = "SELECT null FROM orders_pending WHERE id = " & orderID
                ' The pending header row is created only if it is missing, so the UPDATE below
                ' always has a row to change. Running the save twice does not create a duplicate.
                If Query.NumRows(SQL) = 0 Then
                    Order.CreatePending(orderID, method, "N", My.Settings.terminal, customerID, addressID)
                End If

                '---- Update the order with ready date ----
                SQL = "UPDATE orders_pending SET ready_date = '" & readyDate & "', order_num = '" & Query.EscapeString(txtOrderNum.Text) & "', customer_id = " & customerID & " WHERE id = '" & orderID & "'"
                ' The order number comes from txtOrderNum and is escaped before it goes into the
                ' query text, and the customer is whatever customerID currently holds.
                Query.NonQuery(SQL)
                ' Ticket data is refreshed only after the header row exists and has been updated.
                Cart.UpdateTickets(orderID)

                '---- Send to the kitchen ----
                If Not SendKitchen(orderID, "") Then Return
                ' This point is reached only when SendKitchen returned True. On failure the
                ' handler returns with the order still on screen and the fields untouched.
                Dim submitDialog As New frmDialog("Order Submitted.")
                Try
                    submitDialog.ShowDialog()
                Finally
                    submitDialog.Dispose()
                    ' The pole display timer is started in the Finally block, so it runs even if
                    ' showing the confirmation dialog throws.
                    If My.Settings.pole_display Then
                        tmrChange.Enabled = True
                    End If
                End Try


                '----Resets the Order Screen----
                readyDate = ""
                ' Hides every order-entry and pending panel and then shows the order panel and
                ' cart again, leaving an empty order screen for the next customer.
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
                pnlDrivePending.Visible = False
                pnlDelivery.Visible = False
                pnlOrder.Visible = True
                btnCurrentOrder.Visible = False
                pnlCart.Visible = True
                pnlCartReset()


                '----Starts a New Order----
                Dim newOrder As New MELRATRA.Orders(myConnString)
                ' Gets a fresh order ID and unique ID for this terminal, so the next cart does not
                ' reuse the order just sent.
                orderID = newOrder.CreateOrderID(My.Settings.terminal)
                uniqueID = newOrder.GetUniqueID(My.Settings.terminal)
                ' Customer 1 and address 0 are the starting values for a new order. Resetting them
                ' keeps the previous customer and address from carrying over.
                customerID = 1

                '----Clears the order type----
                If My.Settings.start_order = "N" Then
                    method = ""
                Else
                    method = My.Settings.start_order
                End If

                '----Sets the Address ID to 0 to avoid pre-populated addresses----
                addressID = 0
                ' StartNewOrder is called only after orderID, method, customerID, addressID and
                ' catNum have their new values, so it sees the fresh order.
                catNum = 1
                StartNewOrder()
                pnlOrderType.Visible = False

                'Buttons (Hand Held Mode)
                ticketID = 1
                ' The quick-select buttons go back to the red theme tag, and applyButtonTheme
                ' repaints them from that tag.
                btnQSForHere.Tag = "btnColorRed"
                btnQSToGo.Tag = "btnColorRed"
                My.Forms.frmLogin.applyButtonTheme(btnQSForHere)
                My.Forms.frmLogin.applyButtonTheme(btnQSToGo)
                btnTIcket.Text = 1
                btnTicketShow.Text = "Ticket #" & ticketID
                ShowItems(dgvCart, orderID, False, False)
                btnCheckout.Visible = True
                ' The save button comes back only when the configured starting type is something
                ' other than "U", "F" or "G" and is not "N".
                If method <> "U" And method <> "F" And method <> "G" And My.Settings.start_order <> "N" Then
                    btnSaveOrder.Visible = True
                End If
                pnlOptions.Visible = False

                ' Re-enables the schedule button with the orange theme so the next order can pick
                ' a ready time.
                With btnSchedule
                    .Tag = "btnColorOrange"
                    .Enabled = True
                    My.Forms.frmLogin.applyButtonTheme(btnSchedule)
                End With

                ' Leaves right away so none of the code shared by the other branches runs for this
                ' order type.
                Exit Sub
            ElseIf method = "B" Then
                '----Accepts Tab Save----
                Dim reqMessage As String = CheckRequired(False)
                ' Same required-field check as the other submission branch. A non-empty message
                ' stops the tab save.
                If reqMessage <> "" Then
                    Using newDialog As New frmDialog(reqMessage)
                        newDialog.ShowDialog()
                    End Using
                    Return
                End If

                '---- Remove pending items if set as an option

                If My.Settings.remove_override Or Query.GetSetting("override_remove_item", "settings_pos", False, "") = "I" Then
                    SQL = "UPDATE pending_order SET remove = 'Y' WHERE id = '" & orderID & "'"
                    Query.NonQuery(SQL)
                End If

                ' Only a tab whose saved flag is still "N" is named and marked saved here. A tab
                ' that was already saved skips straight to the kitchen send and total update.
                SQL = "SELECT saved FROM orders_tabs WHERE tab_id = " & tabID
                If Query.SelectString(SQL, 0) = "N" Then
                    txtBarTabName.Text = ""
                    ' Naming and authorization happen only when the order still has pending items
                    ' with status "O".
                    SQL = "SELECT null FROM pending_order WHERE id = '" & orderID & "' AND status = 'O'"
                    If Query.NumRows(SQL) <> 0 Then
                        ' troutID is cleared before authorization. If it is nonzero afterward, the
                        ' tab-name form is used, and otherwise the on-screen keyboard is used.
                        troutID = 0
                        If Query.GetSetting("credit_auth", "settings_pos", False, "") = "Y" Then
                            If Not AuthCard() Then
                                ' When credit authorization is required and AuthCard fails, the
                                ' save continues only if the user chooses to skip and then passes
                                ' the override_auth password check. Every other answer returns
                                ' without saving the tab.
                                Using newDialog As New frmConfirm("Would you like to skip authorization on this order?", False, "", "")
                                    If newDialog.ShowDialog() = DialogResult.Yes Then
                                        Using newDialog2 As New frmPassword("Override Credit Authorization?", 0, "Credit", "override_auth", True, "") With {.formLogin = formLogin, .formMain = Me}
                                            If newDialog2.ShowDialog <> DialogResult.OK Then
                                                Return
                                            End If
                                        End Using
                                    Else
                                        Return
                                    End If
                                End Using
                            End If
                        End If

                        If troutID <> 0 Then
                            Using namePrompt As New frmTabName With {.txtBox = txtBarTabName}
                                If namePrompt.ShowDialog <> DialogResult.OK Then
                                    Return
                                End If
                            End Using
                        Else
                            Using newKeyboard As New frmKeyboard With {.textBox = txtBarTabName}
                                newKeyboard.ShowDialog()
                            End Using
                        End If


                        ' Stores troutID, the escaped tab name, saved = 'Y' and open status in one
                        ' update keyed by tabID.
                        SQL = "UPDATE orders_tabs SET troutID = " & troutID & ", customer_fname = '" & Query.EscapeString(txtBarTabName.Text) & "', saved = 'Y', status = 'O' WHERE tab_id = " & tabID
                        Query.NonQuery(SQL)
                    End If
                End If

                ' In this branch the result of SendKitchen is ignored, so the tab total and status
                ' below are written even if the send fails.
                SendKitchen(orderID, "")
                SQL = "SELECT null FROM pending_order WHERE id = '" & orderID & "' AND status = 'O'"
                ' If no open pending items remain, the tab is closed with a zero total, matched by
                ' order_id. Otherwise its status stays open and the grand total from
                ' Cart.GetGrandTotal is stored, matched by tab_id.
                If Query.NumRows(SQL) = 0 Then
                    SQL = "UPDATE orders_tabs SET total = '0', status = 'C' WHERE order_id = '" & orderID & "'"
                    Query.NonQuery(SQL)
                Else
                    SQL = "UPDATE orders_tabs SET total = '" & CDec(Cart.GetGrandTotal(orderID, cartItems, cartOptions, 0)) & "', status = 'O' WHERE tab_id = '" & tabID & "'"
                    Query.NonQuery(SQL)
                End If

                Using newDialog As New frmDialog("The tab has been saved!")
                    newDialog.ShowDialog()
                End Using

                '----Closes the pending orders----
                pnlOrder.Visible = False
                btnSaveOrder.Visible = False
                btnSendForHere.Visible = False
                btnSendDT.Visible = False
                btnSendKit.Visible = False
                pnlCart.Visible = False
                btnCurrentOrder.Visible = True
                pnlBarTabs.Visible = True
                PopulateTabs()
                ' Clearing tabID and orderID after PopulateTabs means the next action starts with
                ' no tab or order selected.
                tabID = 0
                orderID = 0
            Else
                '---- All other orders ----


                '----Confirm Order to kitchen----
                Using newDialog As New frmConfirm("Submitting order to kitchen without payment." & vbNewLine & "Do you wish to continue?", False, "", "")
                    ' Any answer other than Yes leaves the order unsaved and still on screen.
                    If newDialog.ShowDialog() <> DialogResult.Yes Then
                        Return
                    End If
                End Using

                '----Peform the lookup ----------
                Dim lookupID As Integer
                Dim ticketDisp As String
                Dim newLookup As Boolean

                ' A lookup row that already exists is reused. Only when the query yields 0 is a
                ' new lookup ID created, and newLookup also decides later whether a receipt is
                ' printed.
                SQL = "SELECT lookup_id FROM orders_lookup WHERE order_id = '" & orderID & "'"
                lookupID = Query.SelectInteger(SQL, 0)
                newLookup = (lookupID = 0)
                If newLookup Then
                    SQL = "SELECT MAX(lookup_id) FROM orders_lookup WHERE eod_status = 'O'"
                    lookupID = Query.SelectInteger(SQL, 0)
                    ' The new ID is one more than the highest lookup_id among rows with eod_status
                    ' 'O'. If that maximum is 41 the order gets 42, and if the query yields 0 it
                    ' gets 1.
                    lookupID += 1
                    SQL = "INSERT INTO orders_lookup (lookup_id, order_id, method, ticket_id) VALUES (" & lookupID & "," & orderID & ",'" & method & "', '" & ticketID & "')"
                    Query.NonQuery(SQL)
                End If

                '----Resets The Order Page to the proper state----
                SQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
                ' The order number on screen is reloaded from the stored header, so an earlier
                ' number survives the prompt below.
                txtOrderNum.Text = Query.SelectString(SQL, 0)

                ' Picks which settings_pos key controls the order-number prompt for the current
                ' type: takeout, delivery, dine-in or bar.
                Select Case method
                    Case "T"
                        ticketDisp = "takeout_number"
                    Case "V"
                        ticketDisp = "delivery_number"
                    Case "D"
                        ticketDisp = "dinein_number"
                    Case "B"
                        ticketDisp = "bar_number"
                End Select

                ' The number pad is shown only when that setting is "Y" and the stored order
                ' number is still blank. Whatever is entered lands in txtOrderNum and is saved by
                ' the UPDATE below.
                If Query.GetSetting(ticketDisp, "settings_pos", False, "") = "Y" Then
                    SQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
                    If Query.SelectString(SQL, 0) = "" Then
                        Using newNumPad As New frmNumPad("Enter Order Number", False, False) With {.textBox = txtOrderNum}
                            newNumPad.ShowDialog()
                        End Using
                    End If
                End If

                '---- No time has been selected for this order, default to configured
                If readyDate = "" Then
                    Dim rdyTime As Integer
                    If method = "V" Then
                        SQL = "SELECT delivery FROM settings_time"
                        rdyTime = Query.SelectInteger(SQL, 0)
                    Else
                        SQL = "SELECT takeout FROM settings_time"
                        rdyTime = Query.SelectInteger(SQL, 0)
                    End If
                    readyDate = Format(Now.AddMinutes(rdyTime), "yyyyMMddHHmmss")
                End If

                '---- Assign The Order Number ----
                SQL = "SELECT null FROM orders_pending WHERE id = " & orderID
                ' Same create-if-missing step as in the "U" branch, so the following UPDATE always
                ' finds its row.
                If Query.NumRows(SQL) = 0 Then
                    Order.CreatePending(orderID, method, "N", My.Settings.terminal, customerID, addressID)
                End If

                '---- Update the order with ready date ----
                SQL = "UPDATE orders_pending SET ready_date = '" & readyDate & "', order_num = '" & Query.EscapeString(txtOrderNum.Text) & "', customer_id = " & customerID & " WHERE id = '" & orderID & "'"
                Query.NonQuery(SQL)
                ' Tickets are refreshed before any receipt is printed or the order is sent, so
                ' both use the updated header.
                Cart.UpdateTickets(orderID)

                '----Prompt for reciept----
                If newLookup Then
                    ' A receipt prints only for a newly created lookup, so saving the same order
                    ' again does not print a second one. The prompt appears only when
                    ' prompt_receipt is "Y".
                    If Query.GetSetting("prompt_receipt", "settings_pos", False, "") = "Y" Then
                        Using newConfirm As New frmConfirm("Print receipt?", False, "", "")
                            If newConfirm.ShowDialog = DialogResult.Yes Then
                                Printers.Print(My.Settings.station_printer, Order.CreateTempReceipt(orderID, My.Settings.terminal, method, customerID, addressID), My.Settings.terminal, lookupID, "Y", 0)
                            End If
                        End Using
                    Else
                        ' Without the prompt setting, the receipt prints unconditionally using the
                        ' lookup ID assigned above.
                        Printers.Print(My.Settings.station_printer, Order.CreateTempReceipt(orderID, My.Settings.terminal, method, customerID, addressID), My.Settings.terminal, lookupID, "Y", 0)
                    End If
                End If

                '----Sends to kitchen----
                If Not SendKitchen(orderID, "") Then Return

                ' As in the "U" branch, this point is reached only when SendKitchen succeeded. The
                ' pole display timer starts whether or not the dialog closes normally.
                Dim submitDialog As New frmDialog("Order Submitted.")
                Try
                    submitDialog.ShowDialog()
                Finally
                    submitDialog.Dispose()
                    If My.Settings.pole_display Then
                        tmrChange.Enabled = True
                    End If
                End Try
                pnlOrder.Visible = False
                btnSaveOrder.Visible = False
                btnSendForHere.Visible = False
                btnSendDT.Visible = False
                btnSendKit.Visible = False
                pnlCart.Visible = False
                lblCustomer.Text = ""
                pnlOrderType.Visible = True
                btnCurrentOrder.Visible = False
                ' orderID and readyDate are cleared last, after the kitchen send and printing that
                ' still needed them, and the order-type panel is shown for the next order.
                orderID = 0
                readyDate = ""
                Me.BringToFront()
            End If
        Else
            '---- This is an edit submission----------------------
            '-----------------------------------------------------------------------------
            '----Opens the remove pending item if its disabled by the admin options-------
            If My.Settings.remove_override Or Query.GetSetting("override_remove_item", "settings_pos", False, "") = "I" Then
                SQL = "UPDATE pending_order SET remove = 'Y' WHERE id = '" & orderID & "'"
                Query.NonQuery(SQL)
            End If
            '----------------------------------------------------------

            '----Send order to kitchen ----
            SendKitchen(orderID, "")

            '---- Retrieve order number -------------------
            Dim lookupID As String

            ' lookupID is read as a string here because it is passed straight to Printers.Print
            ' for the receipts below.
            SQL = "SELECT lookup_id FROM orders_lookup WHERE order_id = '" & orderID & "'"
            lookupID = Query.SelectString(SQL, 0)

            SQL = "UPDATE orders_pending SET customer_id = " & customerID & " WHERE id = '" & orderID & "'"
            Query.NonQuery(SQL)
            ' This SELECT is not run by itself. Each branch below runs it through
            ' Query.SelectInteger while building its UPDATE string, before SQL is reassigned, so
            ' the receipt row is matched by the order's invoice_id.
            SQL = "SELECT invoice_id FROM orders WHERE order_id = '" & orderID & "'"

            If method = "T" Then
                Dim receiptR As String
                'Updates the receipt record with the takeout receipt.
                receiptR = Order.CreateTempReceipt(orderID, My.Settings.terminal, method, customerID, 0)
                ' Stores the newly built receipt text, escaped, in the receiptR column of the
                ' order's receipts row.
                SQL = "UPDATE orders_receipts SET receiptR = '" & Query.EscapeString(receiptR) & "' WHERE invoice_id = '" & Query.SelectInteger(SQL, 0) & "'"
                Query.NonQuery(SQL)

                PopulateTakeout()
                ' The screen goes back to the takeout pending list, and orderID is cleared before
                ' printing. That is possible because the receipt text is already held in the local
                ' receiptR.
                pnlOrder.Visible = False
                btnSaveOrder.Visible = False
                btnSendForHere.Visible = False
                btnSendDT.Visible = False
                btnSendKit.Visible = False
                btnCurrentOrder.Visible = True
                pnlCart.Visible = False
                pnlTakeoutPending.Visible = True
                orderID = 0
                ' If the user declines, the handler exits with the receipt stored and the screen
                ' already reset, and only the print is skipped.
                If Query.GetSetting("prompt_receipt", "settings_pos", False, "") = "Y" Then
                    Using newConfirm As New frmConfirm("Print Takeout Receipt?", False, "", "")
                        If newConfirm.ShowDialog <> DialogResult.Yes Then
                            Exit Sub
                        End If
                    End Using
                End If

                ' Prints the locally built takeout receipt on the station printer with the lookup
                ' ID read above.
                Printers.Print(My.Settings.station_printer, receiptR, My.Settings.terminal, lookupID, "Y", 0)

            ElseIf method = "V" Then
                Dim receiptR As String
                'Updates the receipt record with the takeout receipt.
                receiptR = Order.CreateTempReceipt(orderID, My.Settings.terminal, method, customerID, addressID)
                ' Same as the takeout branch, except the receipt is built with addressID instead
                ' of 0 so the delivery address is included.
                SQL = "UPDATE orders_receipts SET receiptR = '" & Query.EscapeString(receiptR) & "' WHERE invoice_id = '" & Query.SelectInteger(SQL, 0) & "'"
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
                    Using newConfirm As New frmConfirm("Print Takeout Receipt?", False, "", "")
                        If newConfirm.ShowDialog <> DialogResult.Yes Then
                            Exit Sub
                        End If
                    End Using
                End If

                Printers.Print(My.Settings.station_printer, receiptR, My.Settings.terminal, lookupID, "Y", 0)
            ElseIf method = "D" Then
                Dim receiptR As String

                'Updates the receipt record with the takeout receipt.
                receiptR = Order.CreateTempReceipt(orderID, My.Settings.terminal, method, customerID, 0)
                ' Dine-in stores its receipt the same way, with address 0, and then returns to the
                ' dine-in list.
                SQL = "UPDATE orders_receipts SET receiptR = '" & Query.EscapeString(receiptR) & "' WHERE invoice_id = '" & Query.SelectInteger(SQL, 0) & "'"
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
                    Using newConfirm As New frmConfirm("Print Takeout Receipt?", False, "", "")
                        If newConfirm.ShowDialog <> DialogResult.Yes Then
                            Exit Sub
                        End If
                    End Using
                End If

                Printers.Print(My.Settings.station_printer, receiptR, My.Settings.terminal, lookupID, "Y", 0)
            ElseIf method = "U" Then
                'Checks for a double drive thru
                If My.Settings.dual_drive_thru Then
                    ' Drive-thru edits rebuild no receipt. The dual_drive_thru setting decides
                    ' which drive-thru pending panel is refreshed and shown.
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
                Else
                    PopulateDriveThru()
                    pnlOrder.Visible = False
                    btnSaveOrder.Visible = False
                    btnSendForHere.Visible = False
                    btnSendDT.Visible = False
                    btnSendKit.Visible = False
                    pnlCart.Visible = False
                    btnCurrentOrder.Visible = True
                    pnlDriveThruPending.Visible = True
                    orderID = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks before printing when prompt_receipt is "Y", and then prints the class-level receiptR
    ''' with the lookup ID of the current orderID.
    ''' </summary>
    Private Sub PrintTakeoutReceipt()


        If Query.GetSetting("prompt_receipt", "settings_pos", False, "") = "Y" Then
            Using newConfirm As New frmConfirm("Print Customer Receipt?", False, "", "")
                If newConfirm.ShowDialog <> DialogResult.Yes Then
                    Exit Sub
                End If
            End Using
        End If

        Dim ticketNum As String
        SQL = "SELECT lookup_id FROM orders_lookup WHERE order_id = '" & orderID & "'"
        ' Printers.Print returns a string. Any non-empty result is shown to the user in a message
        ' box.
        ticketNum = Printers.Print(My.Settings.station_printer, receiptR, My.Settings.terminal, Query.SelectInteger(SQL, 0), "Y", 0)
        If ticketNum <> "" Then
            MessageBox.Show(ticketNum)
        End If

    End Sub

    Private Sub Button216_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Button147_Click(sender As Object, e As EventArgs)
        ' Swaps the address panel for the customer-info panel.
        pnlAddressShow.Visible = False
        pnlCustInfo.Visible = True
    End Sub


End Class
