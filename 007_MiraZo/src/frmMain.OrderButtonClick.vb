' Handles the order button by deciding whether to drop the order in progress and what to start in
' its place, driven by the start_order setting. When a tab order is open, the user is first asked
' to confirm, and a No answer returns to that order. A start_order that is neither empty nor "B"
' checks the till assignment, cleans up the previous order (flags items for removal, voids pending
' credits, prints kitchen cancellations, logs removed items) and then creates a new order of the
' default type. "B" opens a new bar tab row for the employee. An empty value flags and logs the
' old items and shows the order type panel. All branches share form-level state such as orderID,
' method, tabID and ticketID, which must still describe the old order while it is cleaned up and
' are replaced only afterwards.
Imports System
Imports MELRATRA
Imports System.Data.SqlClient
Imports CASSCALELib

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOrder.Click
        ' These per-order flags are cleared before any branch runs, so they are reset even when
        ' the handler later exits early to go back to the current order.
        reringAssign = 0
        addVIP = False
        pnlBarTabs.Visible = False

        ' When the pole_display setting is on, the login form's tmrDemo timer is switched back on.
        If My.Settings.pole_display = True Then
            formLogin.tmrDemo.Enabled = True
        End If

        showInfo = False
        reservation = False
        Dim condition As Boolean
        ' The row count only tells whether the current orderID still has rows in pending_order.
        SQL = "SELECT null FROM pending_order WHERE id = " & orderID
        ' VB's And does not short-circuit, so the pending_order query runs even when orderID is 0.
        ' The prompt appears only for an existing order that is attached to a tab (tabID not 0)
        ' and is not a bar order.
        condition = orderID <> 0 And Query.NumRows(SQL) <> 0 And tabID <> 0 And method <> "B"
        If condition Then
            Dim confirm As New frmConfirm("You are currently working on an order.  If this order is not saved and a new one is started, it will be removed.", False, "Start New Order", "Go To Current Order")
            Try
                Dim result As DialogResult = confirm.ShowDialog()
                ' A No result restores the order screen for the existing orderID, reloads
                ' categories from catNum 1, redraws the cart and leaves the handler. Any other
                ' result falls through and starts a new order.
                If result = Windows.Forms.DialogResult.No Then
                    pnlTickets.Visible = False
                    pnlDineIn.Visible = False
                    pnlBarTabs.Visible = False
                    pnlCustomer.Visible = False
                    pnlCPanel.Visible = False
                    pnlOrder.Visible = True
                    btnCurrentOrder.Visible = False
                    pnlCart.Visible = True
                    pnlCartReset()
                    pnlOrderType.Visible = False
                    pnlPendingOrders.Visible = False
                    catNum = 1
                    PopulateCategory()
                    ShowItems(dgvCart, orderID, False, False)
                    Exit Sub
                End If
            Finally
                ' The confirm form is disposed on both paths, including the early Exit Sub above.
                confirm.Dispose()
            End Try
        End If

        Dim removeItems As Boolean
        ' Any non-empty start_order other than "B" takes this branch, including "N", which later
        ' leaves method empty. "B" and an empty value go to the Else branch further down.
        condition = My.Settings.start_order <> "" And My.Settings.start_order <> "B"
        If condition Then
            ' Personal banks on this order type are only allowed when the bank_dinein setting is on
            If My.Settings.has_till = True Then
                ' A result of 0 from GetTillUser means the user has no till on this terminal. In
                ' that case only the bank_dinein setting decides whether the order may go on.
                If Till.GetTillUser(userID, My.Settings.terminal) = 0 Then
                    If Query.GetSetting("bank_dinein", "settings_pos", False, "") <> "Y" Then
                        Dim dialog As New frmDialog("You are not assigned to this till and personal banks are not allowed on this order type.")
                        Try
                            dialog.ShowDialog()
                        Finally
                            dialog.Dispose()
                        End Try
                        ' Exiting here happens before the old order is flagged, voided, cancelled
                        ' or logged, so it stays as it was.
                        Exit Sub
                    End If
                End If
            Else
                ' Without a till on this terminal, the same bank_dinein check applies. Exiting
                ' here likewise leaves the old order untouched.
                If Query.GetSetting("bank_dinein", "settings_pos", False, "") <> "Y" Then
                    Dim dialog As New frmDialog("Till not configured on this terminal and personal banks are not allowed on this order type.")
                    Try
                        dialog.ShowDialog()
                    Finally
                        dialog.Dispose()
                    End Try
                    Exit Sub
                End If
            End If

            ' Removal flagging is on when either the local remove_override setting is true or the
            ' server setting override_remove_item is "I".
            removeItems = My.Settings.remove_override = True Or Query.GetSetting("override_remove_item", "settings_pos", False, "") = "I"


            If removeItems = True Then
                ' Every pending_order row of the old orderID is flagged remove = 'Y' before a new
                ' orderID replaces it below.
                SQL = "UPDATE pending_order SET remove = 'Y' WHERE id = '" & orderID & "'"
                Query.NonQuery(SQL)
            End If
            gotoBar = True
            ' In VB, And binds tighter than Or, so this reads as: method is V, T, D, U, F or G, or
            ' method is B with tabID 0, and in every case orderID is not 0. Example: method "B"
            ' with tabID 5 skips the cleanup, while method "D" with orderID 12 runs it.
            condition = (method = "V" Or method = "T" Or method = "D" Or method = "U" Or method = "F" Or method = "G" Or method = "B" And tabID = 0) And orderID <> 0
            If condition Then
                ' The query selects credit transactions on the old order that were approved ('A')
                ' but not yet applied ('N'). Each one is passed to VoidCredit by its trans_id.
                SQL = "SELECT trans_id FROM orders_credit WHERE order_id = " & orderID & " AND applied = 'N' AND approved = 'A'"
                Dim creditConn As SqlConnection
                Dim creditCommand As SqlCommand
                Dim creditReader As SqlDataReader
                creditConn = New SqlConnection(myConnString)
                Try
                    creditConn.Open()
                    creditCommand = New SqlCommand(SQL, creditConn)
                    creditReader = creditCommand.ExecuteReader()
                    ' Each row is voided while this reader is still open, on a connection separate
                    ' from the form's shared myConn.
                    Do While creditReader.Read()
                        VoidCredit(CInt(creditReader.GetValue(0)))
                    Loop
                    creditReader.Close()
                    creditCommand.Dispose()
                    creditConn.Close()
                Catch ex As Exception
                    ' A failure is logged together with the query text and is not shown to the
                    ' user. The handler then goes on to the kitchen cancellation.
                    ErrorLog.AppEventLog(ex, SQL)
                Finally
                    creditConn.Dispose()
                End Try
                SQL = "SELECT kitchen_id FROM pending_order WHERE kitchen_id <> 0 AND id = " & orderID
                ' A kitchen cancellation is printed only when at least one item of the old order
                ' has a non-zero kitchen_id, meaning it was already sent to the kitchen.
                condition = Query.NumRows(SQL) > 0
                If condition Then
                    Dim cancelOrder(9) As String
                    Dim printer1, printer2, printer3, printer4, printer5, printer6, printer7, printer8, printer9, printer10 As String
                    ' Slot x of cancelOrder holds the cancel ticket for printer number x + 1.
                    ' Example: with numPrinters 3, slots 0 to 2 are built for printers 1 to 3, and
                    ' the rest stay Nothing.
                    For x As Integer = 0 To My.Settings.numPrinters - 1
                        Dim printerNum As Integer = (x + 1)
                        cancelOrder(x) = Order.CreateKitchenCancel(orderID, (x + 1))
                    Next
                    Dim orderMethod As String
                    orderMethod = method

                    ' The ten printer names are taken from the settings group that matches the old
                    ' order's method (D, T, V, L, B, F, G or U). Each position lines up with the
                    ' cancelOrder slot of the same printer number.
                    Select Case orderMethod
                        Case "D" 'Dine In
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
                        Case "T" 'Carry Out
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
                        Case "V" 'Delivery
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
                        Case "L" 'Dine In Tables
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
                        Case "B" 'Bar Printer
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
                        Case "F" 'For Here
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
                        Case "G" 'To Go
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
                        Case "U" 'Drive Thru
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

                    ' The whole array of cancel tickets is handed to Printers before PrintKitchen
                    ' is called with the printer count, the ten names and this terminal.
                    Printers._Receipt = (cancelOrder)
                    Printers.PrintKitchen(My.Settings.numPrinters, printer1, printer2, printer3, printer4, printer5, printer6, printer7, printer8, printer9, printer10, My.Settings.terminal, 0, 0)
                End If

                'Update the manager on duty log with voided item
                SQL = "SELECT unique_id, printed FROM pending_order WHERE id = '" & orderID & "' AND status = 'O'"
                Try
                    Dim removeDate As String
                    Dim itemPrice As Decimal
                    Dim removeItemID As Integer
                    ' These are the form's shared connection, command and reader fields, so
                    ' nothing else should use them while this loop runs.
                    myConn = New SqlConnection(myConnString)
                    myConn.Open()
                    myCommand = New SqlCommand(SQL, myConn)
                    myReader = myCommand.ExecuteReader()
                    Do While myReader.Read()
                        ' The timestamp is taken again for every item, so items in a long loop can
                        ' get different removal dates.
                        removeDate = Format(Now, "yyyyMMddHHmmss")
                        SQL = "SELECT price, itemID FROM pending_order WHERE unique_id = '" & myReader.GetValue(0) & "'"
                        itemPrice = Query.SelectDecimal(SQL, 0)
                        removeItemID = Query.SelectInteger(SQL, 1)

                        ' The logged price is the item price plus the sum of its options. Example:
                        ' an item at 8.50 with options of 1.25 and 0.75 is recorded as 10.50.
                        SQL = "SELECT SUM(price) AS options FROM pending_options WHERE unique_id = '" & myReader.GetValue(0) & "'"
                        Dim optionsPrice As Decimal
                        optionsPrice = Query.SelectDecimal(SQL, 0)

                        ' The removal row carries the current user, the old orderID and the
                        ' current ticketID, with printed set to 'N'.
                        SQL = "INSERT INTO orders_removals (employee_id, price, date, item_id, printed, order_id, ticket, datetime_removed) VALUES ('" & userID & "','" & (itemPrice + optionsPrice) & "','" & removeDate & "','" & removeItemID & "','N','" & orderID & "','" & ticketID & "', CURRENT_TIMESTAMP)"
                        Query.NonQuery(SQL)

                        'Update the orders_kds_items table status to 'X' = cancelled
                        SQL = "UPDATE orders_kds_items SET status = 'X' WHERE unique_id = " & myReader.GetValue(0)
                        Query.NonQuery(SQL)

                    Loop
                    myReader.Close()
                    myCommand.Dispose()
                    myConn.Close()
                    myConn.Dispose()
                Catch ex As SqlException
                    Dim dialog As New frmDialog("There has been an error!" & vbNewLine & ex.Message)
                    Try
                        dialog.ShowDialog()
                    Finally
                        dialog.Dispose()
                    End Try
                    myConn.Dispose()
                End Try
                'End of update manager on duty
            End If
            ' From here on the old order's state is dropped and the screen is reset for a fresh
            ' cart.
            editOrder = False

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
            pnlCPanel.Visible = False
            pnlTakeoutPending.Visible = False
            pnlDriveThruPending.Visible = False
            pnlDrivePending.Visible = False
            pnlDelivery.Visible = False
            pnlOrder.Visible = True
            btnCurrentOrder.Visible = False
            pnlCart.Visible = True
            pnlCartReset()

            Dim newOrder As Orders
            newOrder = New Orders(myConnString)
            'Start Order
            orderID = newOrder.CreateOrderID(My.Settings.terminal)
            uniqueID = newOrder.GetUniqueID(My.Settings.terminal)
            ' A new order starts with customer 1 and no address until a customer is picked.
            customerID = 1

            ' "N" means no default type, so method stays empty and the user chooses the type
            ' later. Any other value here becomes the method directly.
            condition = My.Settings.start_order = "N"
            If condition Then 'No Default Order Type Assigned
                method = ""
            Else 'Order Type Assigned
                method = My.Settings.start_order
            End If

            addressID = 0
            catNum = 1
            ' StartNewOrder runs after orderID, uniqueID, method, addressID and catNum are set, so
            ' it sees the new order's values.
            StartNewOrder()
            pnlOrderType.Visible = False

            ' Ticket numbering restarts at 1, and both ticket buttons show it.
            ticketID = 1

            ' Both quick-service buttons get the red theme tag, and applyButtonTheme repaints them
            ' from that tag.
            btnQSForHere.Tag = "btnColorRed"
            btnQSToGo.Tag = "btnColorRed"
            frmLogin.applyButtonTheme(btnQSForHere)
            frmLogin.applyButtonTheme(btnQSToGo)

            btnTIcket.Text = "1"
            btnTicketShow.Text = "Ticket #" & ticketID
            ShowItems(dgvCart, orderID, False, False)

            btnCheckout.Visible = True


            ' Save stays hidden for drive-thru (U), for-here (F) and to-go (G) orders, and when no
            ' default type is set.
            condition = method <> "U" And method <> "F" And method <> "G" And My.Settings.start_order <> "N"
            If condition Then
                btnSaveOrder.Visible = True
            End If

            pnlOptions.Visible = False

            With Me.btnSchedule
                btnSchedule.Tag = "btnColorOrange"
                btnSchedule.Enabled = True
                frmLogin.applyButtonTheme(btnSchedule)
            End With

            ' Drive-thru orders get the continue, end and send buttons and hide the quick-service
            ' panel. Save is added back only when the dual_drive_thru setting is on.
            If method = "U" Then
                btnContinue.Visible = True
                btnEnd.Visible = True
                btnSendDT.Visible = True
                pnlQS.Visible = False

                If My.Settings.dual_drive_thru Then
                    btnSaveOrder.Visible = True
                End If

            End If

        Else
            ' The bar branch does not flag, void, cancel or log the previous order. It only opens
            ' a new order and tab.
            If My.Settings.start_order = "B" Then
                editOrder = False


                ' When numguests_bar is "Y", cancelling the guest dialog exits before any order or
                ' tab is created. numGuests itself is not set in this handler, so the tab insert
                ' below stores whatever value it holds by then.
                If Query.GetSetting("numguests_bar", "settings_pos", False, "") = "Y" Then
                    Dim guests As New frmGuests()
                    guests.formMain = Me
                    Try

                        If guests.ShowDialog <> Windows.Forms.DialogResult.OK Then
                            Exit Sub
                        End If
                    Finally
                        guests.Dispose()
                    End Try
                End If


                pnlTakeoutPending.Visible = False
                pnlDriveThruPending.Visible = False
                pnlDrivePending.Visible = False
                pnlDelivery.Visible = False
                pnlOrder.Visible = True
                btnCurrentOrder.Visible = False
                pnlCart.Visible = True
                pnlCartReset()

                Dim newOrder As Orders
                newOrder = New Orders(myConnString)
                'Start Order
                orderID = newOrder.CreateOrderID(My.Settings.terminal)
                uniqueID = Order.GetUniqueID(My.Settings.terminal)
                customerID = 1
                ' Bar orders always use method "B". tabID is cleared here, and the new tab's id
                ' replaces it at the end of this branch.
                method = "B"
                addressID = 0

                ticketID = 1
                btnTIcket.Text = "1"
                btnTicketShow.Text = "Ticket #" & ticketID
                tabID = 0

                catNum = 1
                StartNewOrder()
                pnlOrderType.Visible = False

                ShowItems(dgvCart, orderID, False, False)
                btnSaveOrder.Visible = False

                btnCheckout.Visible = True
                btnSaveOrder.Visible = True

                pnlOptions.Visible = False

                ' Scheduling is disabled and greyed for bar tabs, which is the opposite of the
                ' default-type branch.
                With Me.btnSchedule
                    btnSchedule.Tag = "btnColorLightGray"
                    btnSchedule.Enabled = False
                    frmLogin.applyButtonTheme(btnSchedule)
                End With

                ' Unsaved tabs on this terminal whose order no longer exists in pending_order are
                ' closed with status 'X'. Single quotes in the terminal name are doubled so the
                ' string literal stays intact.
                SQL = "UPDATE orders_tabs SET status = 'X' WHERE terminal = '" & My.Settings.terminal.Replace("'", "''") & "' AND saved = 'N' AND order_id NOT IN (SELECT id FROM pending_order)"
                Query.NonQuery(SQL)

                ' The employee's first and last names are stored encrypted and are decrypted in
                ' SQL Server with DECRYPTBYPASSPHRASE. Both columns are read back by separate
                ' SelectString calls.
                SQL = "SELECT CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)), CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & userID
                Dim theEmployee As String
                theEmployee = "Started By " & Query.SelectString(SQL, 0) & " " & Query.SelectString(SQL, 1)

                ' The new tab opens with status 'O' and total 0. Its customer_fname column holds
                ' the "Started By" label, and the date is written as an unquoted yyyyMMddHHmmss
                ' number.
                SQL = "INSERT INTO orders_tabs (order_id, status, total, customer_fname, customer_lname, customer_id, troutID, numGuests, employee_id, date, terminal) VALUES ('" & orderID & "','O',0,'" & theEmployee.Replace("'", "''") & "','','0','0','" & numGuests & "'," & userID & "," & Format(Now, "yyyyMMddHHmmss") & ",'" & My.Settings.terminal.Replace("'", "''") & "')"
                Query.NonQuery(SQL)

                ' tab_id is not supplied in the insert, so it is read back by order_id. That value
                ' becomes tabID, which ties the new order to the tab.
                SQL = "SELECT tab_id FROM orders_tabs WHERE order_id = " & orderID
                tabID = Query.SelectInteger(SQL, 0)

            Else
                Dim removeOrderItems As Boolean
                ' This uses the same removal-flag rule as the default-type branch.
                removeOrderItems = My.Settings.remove_override = True Or Query.GetSetting("override_remove_item", "settings_pos", False, "") = "I"

                If removeOrderItems = True Then
                    SQL = "UPDATE pending_order SET remove = 'Y' WHERE id = '" & orderID & "'"
                    Query.NonQuery(SQL)
                End If
                gotoBar = True
                ' Here only U, F and G orders, or bar orders with no tab, get their removals
                ' logged. Credits are not voided and no kitchen cancel is printed in this branch.
                condition = (method = "U" Or method = "F" Or method = "G" Or method = "B" And tabID = 0) And orderID <> 0
                If condition Then
                    SQL = "SELECT unique_id FROM pending_order WHERE id = '" & orderID & "' AND status = 'O'"
                    Try
                        Dim removeDate As String
                        Dim itemPrice, optionsPrice As Decimal
                        Dim removeItemID As Integer
                        myConn = New SqlConnection(myConnString)
                        myConn.Open()
                        myCommand = New SqlCommand(SQL, myConn)
                        myReader = myCommand.ExecuteReader()

                        Do While myReader.Read()
                            removeDate = Format(Now, "yyyyMMddHHmmss")
                            SQL = "SELECT price, itemID FROM pending_order WHERE unique_id = '" & myReader.GetValue(0) & "'"
                            itemPrice = Query.SelectDecimal(SQL, 0)
                            removeItemID = Query.SelectInteger(SQL, 1)

                            SQL = "SELECT SUM(price) AS options FROM pending_options WHERE unique_id = '" & myReader.GetValue(0) & "'"
                            optionsPrice = Query.SelectDecimal(SQL, 0)

                            SQL = "INSERT INTO orders_removals (employee_id, price, date, item_id, printed, order_id, ticket, datetime_removed) VALUES ('" & userID & "','" & (itemPrice + optionsPrice) & "','" & removeDate & "','" & removeItemID & "','N','" & orderID & "','" & ticketID & "', CURRENT_TIMESTAMP)"
                            Query.NonQuery(SQL)

                            'Update the orders_kds_items table status to 'X' = cancelled
                            SQL = "UPDATE orders_kds_items SET status = 'X' WHERE unique_id = " & myReader.GetValue(0)
                            Query.NonQuery(SQL)

                        Loop
                        myReader.Close()
                        myCommand.Dispose()
                        myConn.Close()
                        myConn.Dispose()
                    Catch ex As SqlException
                        Dim dialog As New frmDialog("There has been an error!" & vbNewLine & ex.Message)
                        Try
                            dialog.ShowDialog()
                        Finally
                            dialog.Dispose()
                        End Try
                        myConn.Dispose()
                    End Try
                End If

                ' No new orderID is created here. The order panel is hidden and the order type
                ' panel is shown, so the user must pick a type before a new order starts.
                tabID = 0
                readyDate = ""

                pnlTickets.Visible = False
                pnlDineIn.Visible = False
                pnlBarTabs.Visible = False
                pnlCustomer.Visible = False
                pnlCPanel.Visible = False
                pnlOrderType.Visible = True
                btnCurrentOrder.Visible = False
                pnlPendingOrders.Visible = False
                pnlTakeoutPending.Visible = False
                pnlDriveThruPending.Visible = False
                pnlDelivery.Visible = False
                pnlOrder.Visible = False
                btnSaveOrder.Visible = False
                btnSendForHere.Visible = False
                btnSendDT.Visible = False
                btnSendKit.Visible = False
                pnlCart.Visible = False
                btnCurrentOrder.Visible = False

                ' When the station_tables setting is on, the table layout is refreshed next to the
                ' order type choices.
                If My.Settings.station_tables Then
                    PopulateTables()
                End If


            End If

        End If

    End Sub

End Class
