' Event handlers on the main point-of-sale form that toggle split and unsplit modes, step between
' tickets and seats of the current order, reprint credit receipts, change an order's method, sell
' custom giftcards, and load a delivery order's tickets for completion. They share form-level
' state: orderID, ticketID, method, customerID, addressID, uniqueID, the SQL string and the shared
' connection, command and reader fields, so each handler works on values another handler set
' earlier. Most database work goes through the Query helpers with concatenated SQL. The receipt
' reprint and the ticket loading open a SqlConnection directly. Most handlers finish with
' ShowItems or PopulateTickets so the screen matches the changed state.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports MELRATRA
Imports MiraZo.DataAccess

Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common
Imports System.Drawing.Font
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.DirectoryServices.AccountManagement
Imports System.Runtime.Serialization.Formatters.Binary
Imports MiraZo.GalleTia
Imports System.Xml

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hides the order functions panel and disables itself, so it acts once per interval and does
    ''' not fire again until the timer is enabled again.
    ''' </summary>
    Private Sub tmrOrderFunc_Tick(sender As System.Object, e As System.EventArgs) Handles tmrOrderFunc.Tick

        ' hide order functions panel
        If pnlOrderFuncs.Visible = True Then pnlOrderFuncs.Visible = False

        ' stop timer
        tmrOrderFunc.Enabled = False
    End Sub

    ''' <summary>
    ''' Split and unsplit are mutually exclusive modes, so turning split on first clears
    ''' removeSplit, and it always clears moving too. Each button's Tag holds a colour key that
    ''' applyButtonTheme reads to restyle it.
    ''' </summary>
    Private Sub Button219_Click(sender As System.Object, e As System.EventArgs) Handles btnSplit.Click

        'make sure moving is off
        moving = False

        ' turn off unsplit
        If removeSplit = True Then

            ' Clearing unsplit before toggling split keeps at most one of the two modes active.
            removeSplit = False
            btnUnsplit.Tag = "btnColorRed"
        End If

        ' turn on split
        If splitItems = True Then

            ' A second press turns split off; blue is its idle colour and orange marks it as
            ' active.
            splitItems = False
            btnSplit.Tag = "btnColorBlue"
        Else

            splitItems = True
            btnSplit.Tag = "btnColorOrange"
        End If

        ' Both buttons are re-themed because either Tag may have changed during this click.
        My.Forms.frmLogin.applyButtonTheme(btnSplit)
        My.Forms.frmLogin.applyButtonTheme(btnUnsplit)

    End Sub

    ''' <summary>
    ''' Mirrors the split handler: it clears splitItems, then toggles removeSplit, whose idle colour
    ''' is red. Unlike split, it leaves moving unchanged.
    ''' </summary>
    Private Sub Button82_Click(sender As System.Object, e As System.EventArgs) Handles btnUnsplit.Click

        ' turn off split
        If splitItems = True Then

            splitItems = False
            btnSplit.Tag = "btnColorBlue"
        End If

        ' turn on unsplit
        If removeSplit = True Then

            removeSplit = False
            btnUnsplit.Tag = "btnColorRed"
        Else

            removeSplit = True
            btnUnsplit.Tag = "btnColorOrange"
        End If

        My.Forms.frmLogin.applyButtonTheme(btnSplit)
        My.Forms.frmLogin.applyButtonTheme(btnUnsplit)

    End Sub

    ''' <summary>
    ''' Reprints every credit receipt tied to the current invoice. When the override_credit_reprint
    ''' setting is "Y", the password dialog must return OK; any other result exits before a query
    ''' runs.
    ''' </summary>
    Private Sub Button82_Click_1(sender As System.Object, e As System.EventArgs) Handles btnReprintCredit.Click


        'override for admin
        If Query.GetSetting("override_credit_reprint", "settings_pos", False, "") = "Y" Then

            Dim pfrmOverride As New frmPassword("Reprint credit receipt.", 0, "Main", "credit_reprint", True, "")
            pfrmOverride.formLogin = formLogin
            pfrmOverride.formMain = Me

            Try
                If pfrmOverride.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If

            Finally
                ' Disposing in Finally releases the dialog on both the early exit and the continue
                ' path.
                pfrmOverride.Dispose()
            End Try

        End If

        ' An invoice can hold several credit transactions, and each trans_id row read here
        ' produces its own printout.
        SQL = "SELECT trans_id FROM orders_credit WHERE invoice_id = " & transInvoiceID

        Try

            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader

            Do While myReader.Read

                ' The receipt text is the two receipt columns joined together, and SelectString
                ' runs the query once per column. Doubling apostrophes keeps a trans_id that
                ' contains a quote inside the string literal.
                SQL = "SELECT receipt1, receipt2 FROM orders_credit WHERE trans_id = '" & Convert.ToString(myReader.GetValue(0)).Replace("'", "''") & "'"
                Dim receipt As String = Query.SelectString(SQL, 0) & Query.SelectString(SQL, 1)

                ' print credit receipt
                Print(My.Settings.station_printer, receipt, My.Settings.terminal, "", "Y", 0)

            Loop

            ' This cleanup runs only on success; on an exception the catch logs the last SQL text
            ' built and disposes the connection.
            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()

        Catch ex As Exception
            AppEventLog(ex, SQL)
            myConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Moves to the previous unpaid ticket. It starts at the displayed number minus one and walks
    ''' down past tickets flagged paid. For example, on ticket 4 with ticket 3 paid and ticket 2
    ''' unpaid, it lands on 2. If every lower ticket is paid, x reaches 0 and the handler exits with
    ''' nothing changed. The button text is compared and subtracted through implicit numeric
    ''' conversion.
    ''' </summary>
    Private Sub Button86_Click(sender As System.Object, e As System.EventArgs) Handles btnTicketMinus.Click

        ' make sure we are on a greater ticket than 1
        If btnTIcket.Text > 1 Then

            Dim x As Object = btnTIcket.Text - 1

            Dim paid As Integer = 0

            ' we must dectect if ticket has been paid, and if so go to the next ticket
            Do While paid = 0

                ' Any result other than "Y" ends the walk, so only tickets flagged paid are
                ' skipped.
                SQL = "SELECT paid FROM orders_tickets WHERE order_id = " & orderID & " AND ticket = " & x

                ' if ticket was not paid set paid to 1 to stop the loop
                If Query.SelectString(SQL, 0) <> "Y" Then
                    paid = 1
                Else

                    x -= 1

                    ' make sure we are not making down to 0
                    If x = 0 Then Exit Sub
                End If
            Loop

            ' set ticket for table
            If method = "L" Then

                ' For table orders ("L"), a tables_orders link for this ticket is inserted only
                ' when the lookup returns 0, so returning to a ticket adds no duplicate link.
                Dim ticketExists As Integer

                SQL = "SELECT ticket_id FROM tables_orders WHERE table_id = '" & tableID & "' AND order_id = '" & orderID & "' AND ticket_id = '" & x & "'"
                ticketExists = Query.SelectInteger(SQL, 0)

                If ticketExists = 0 Then
                    SQL = "INSERT INTO tables_orders (table_id, order_id, ticket_id) VALUES ('" & tableID & "','" & orderID & "','" & x & "')"
                    Query.NonQuery(SQL)
                End If

            End If

            ' set global variable of current ticket
            ticketID = x

            ' show the items in the cart for the new ticket
            btnTIcket.Text = x
            ' ticketID, both ticket buttons and the cart grid are all updated to the chosen
            ' ticket.
            btnTicketShow.Text = "Ticket #" & x
            ShowItems(dgvCart, orderID, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Moves to the next unpaid ticket. UpdateTickets runs first so that MAX(ticket) reflects
    ''' current data.
    ''' </summary>
    Private Sub Button85_Click(sender As System.Object, e As System.EventArgs) Handles btnTicketPlus.Click

        Cart.UpdateTickets(orderID)

        Dim x As Object = btnTIcket.Text

        ' get the max ticket numer
        SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID

        Dim paid As Integer = 0

        ' make sure we are only adding 1 ticket at a time
        If Query.SelectInteger(SQL, 0) + 1 <> x Then
            ' x advances unless the display already shows max+1, which caps new tickets at one
            ' past the highest. With a max of 3 and the display at 3, x becomes 4; with the
            ' display at 4, it stays 4.
            x += 1
        End If

        ' we must dectect if ticket has been paid, and if so go to the next ticket
        Do While paid = 0

            ' Walks upward past paid tickets with no upper bound; it ends at the first number not
            ' flagged "Y".
            SQL = "SELECT paid FROM orders_tickets WHERE order_id = " & orderID & " AND ticket = " & x

            ' if ticket was not paid set paid to 1 to stop the loop
            If Query.SelectString(SQL, 0) <> "Y" Then
                paid = 1
            Else

                ' add 1 to the ticket number to keep going up
                x += 1
            End If
        Loop

        ' set ticket for table
        If method = "L" Then

            Dim ticketExists As Integer

            ' Uses the same insert-if-absent table link as the minus handler, so each table, order
            ' and ticket combination is linked once.
            SQL = "SELECT ticket_id FROM tables_orders WHERE table_id = '" & tableID & "' AND order_id = '" & orderID & "' AND ticket_id = '" & x & "'"
            ticketExists = Query.SelectInteger(SQL, 0)

            If ticketExists = 0 Then
                SQL = "INSERT INTO tables_orders (table_id, order_id, ticket_id) VALUES ('" & tableID & "','" & orderID & "','" & x & "')"
                Query.NonQuery(SQL)
            End If

        End If

        ' set global variable of current ticket
        ticketID = x

        btnTIcket.Text = x
        btnTicketShow.Text = "Ticket #" & x

        ShowItems(dgvCart, orderID, False, False)

    End Sub

    ''' <summary>
    ''' Increments the displayed seat and moves the item identified by uniqueID to it through
    ''' Cart.ChangeSeat; there is no upper limit.
    ''' </summary>
    Private Sub Button88_Click(sender As System.Object, e As System.EventArgs) Handles btnSeatPlus.Click

        ' add 1 to the current seat
        btnSeat.Text = btnSeat.Text + 1

        ' change the seat for the item
        Cart.ChangeSeat(uniqueID, btnSeat.Text)
        btnShowSeat.Text = "Seat #" & btnSeat.Text

    End Sub

    ''' <summary>
    ''' Decrements the seat but clamps it at 1. From seat 1 the text briefly becomes 0 and is reset
    ''' to 1 before ChangeSeat, so the item stays on seat 1.
    ''' </summary>
    Private Sub Button101_Click(sender As System.Object, e As System.EventArgs) Handles btnSeatMinus.Click

        ' subtract 1 from the current seat
        btnSeat.Text = btnSeat.Text - 1

        ' dont let the seat go below 1
        If btnSeat.Text = 0 Then btnSeat.Text = 1

        ' change the seat for the item
        Cart.ChangeSeat(uniqueID, btnSeat.Text)
        btnShowSeat.Text = "Seat #" & btnSeat.Text

    End Sub

    ''' <summary>
    ''' "F" and "G" swap with each other and only refresh the order info, with no database write.
    ''' Any other method opens frmOrderMethod, and the value of method after the dialog closes is
    ''' saved to orders_pending, followed by setup for that method.
    ''' </summary>
    Private Sub Button83_Click(sender As System.Object, e As System.EventArgs) Handles btnChangeMethod.Click

        pnlOrderFuncs.Visible = False

        ' change order category 
        If method = "F" Then

            method = "G"
            ShowOrderInfo()

        ElseIf method = "G" Then

            method = "F"
            ShowOrderInfo()
        Else

            ' remove from table if they are already on the table
            If method = "L" Then

                ' Table links are removed before a new method is chosen; a cancel at the dialog
                ' exits after this delete has already run.
                SQL = "DELETE FROM tables_orders WHERE order_id = " & orderID
                Query.NonQuery(SQL)
            End If

            ' change order method
            Dim pfrmMethod As New frmOrderMethod
            pfrmMethod.formMain = Me

            Try
                ' show method select dialog
                If pfrmMethod.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
            Finally
                ' dispose form
                pfrmMethod.Dispose()
            End Try

            ' The chosen method is saved before any follow-up panels or dialogs appear.
            SQL = "UPDATE orders_pending SET method = '" & method & "' WHERE id = " & orderID
            Query.NonQuery(SQL)

            ' go through tables procedure
            If method <> "L" Then

                ' if they are a takeout pull their number
                If method = "T" Then

                    ' Customer ids 0 and 1 both count as having no customer. Only when both the
                    ' stored id and customerID are unset does the customer panel open, with the
                    ' default walk-in buttons added when default_customer is "Y".
                    SQL = "SELECT customer_id FROM orders_pending WHERE id = " & orderID
                    If (Query.SelectInteger(SQL, 0) = 0 Or Query.SelectInteger(SQL, 0) = 1) And (customerID = 0 Or customerID = 1) Then

                        ' clean form first
                        CleanCustomer()

                        ' show customers panel
                        pnlCustomer.Visible = True
                        pnlOrder.Visible = False
                        btnSaveOrder.Visible = False

                        ' hide order buttons
                        btnSendForHere.Visible = False
                        btnSendDT.Visible = False
                        btnSendKit.Visible = False

                        ' show current order
                        btnCurrentOrder.Visible = True

                        ' hide cart items
                        pnlCart.Visible = False

                        ' if we want to use a default for walk ins 
                        If Query.GetSetting("default_customer", "settings_pos", False, "") = "Y" Then

                            btnDefault.Visible = True
                            btnDefault2.Visible = True
                        End If

                    End If
                Else
                    If (customerID = 0 Or customerID = 1) Then
                        customerID = Query.SelectInteger(SQL, 0)
                    End If
                End If

                ' Delivery needs both a customer and an address. The customer check matches
                ' takeout, and then a missing address opens the address list for customerID.
                If method = "V" Then

                    SQL = "SELECT customer_id FROM orders_pending WHERE id = " & orderID

                    If (Query.SelectInteger(SQL, 0) = 0 Or Query.SelectInteger(SQL, 0) = 1) And (customerID = 0 Or customerID = 1) Then

                        ' clean form first
                        CleanCustomer()

                        ' show customers panel
                        pnlCustomer.Visible = True
                        pnlOrder.Visible = False
                        btnSaveOrder.Visible = False

                        ' hide order buttons
                        btnSendForHere.Visible = False
                        btnSendDT.Visible = False
                        btnSendKit.Visible = False

                        ' show current order
                        btnCurrentOrder.Visible = True

                        ' hide cart items
                        pnlCart.Visible = False
                    Else
                        If (customerID = 0 Or customerID = 1) Then
                            customerID = Query.SelectInteger(SQL, 0)
                        End If
                    End If

                    ' if they are delivery make sure to get the right address
                    SQL = "SELECT address_id FROM orders_pending WHERE id = " & orderID

                    ' is no address has been selected get address
                    If (Query.SelectInteger(SQL, 0) = 0 Or Query.SelectInteger(SQL, 0) = 1) And (addressID = 0 Or addressID = 1) Then

                        ' clean form first
                        CleanCustomer()

                        ' show customers panel
                        pnlCustomer.Visible = True
                        pnlOrder.Visible = False
                        btnSaveOrder.Visible = False

                        ' hide order buttons
                        btnSendForHere.Visible = False
                        btnSendDT.Visible = False
                        btnSendKit.Visible = False

                        ' show current order
                        btnCurrentOrder.Visible = True

                        ' hide cart items
                        pnlCart.Visible = False

                        ' set new address false
                        newAddress = False

                        ' set address numbers back to 0
                        begin_num = 0
                        ' Resets begin_num and end_num to 0 and 6 before PopulateAddress runs, so
                        ' the address list builds from those starting bounds.
                        end_num = 6

                        ' show customer details
                        pnlShow.Visible = False
                        pnlNewCustomer.Visible = False
                        PopulateCustomerInfo(customerID, 0)
                        PopulateAddress(customerID)

                        pnlAddressShow.Visible = True
                        pnlCustInfo.Visible = False

                    Else

                        ' set address id if we don't need it
                        addressID = Query.SelectInteger(SQL, 0)
                    End If

                End If

                ' if they are a tab get their tab info
                If method = "B" Then

                    ' The employee's first and last names are decrypted inside the query to build
                    ' the tab label "Started By first last".
                    SQL = "SELECT CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)), CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & userID
                    Dim tabName As String = "Started By " & Query.SelectString(SQL, 0) & " " & Query.SelectString(SQL, 1)

                    ' Opens the tab with status "O", a total of 0, the label stored as the
                    ' customer first name, and the date as a 14-digit yyyyMMddHHmmss number.
                    SQL = "INSERT INTO orders_tabs (order_id, status, total, customer_fname, customer_lname, customer_id, troutID, numGuests, employee_id, date, terminal) VALUES ('" & orderID & "','O',0,'" & tabName.Replace("'", "''") & "','','0','0','" & numGuests & "'," & userID & "," & Format(Now, "yyyyMMddHHmmss") & ",'" & My.Settings.terminal & "')"
                    Query.NonQuery(SQL)

                    ' get tab id and store it
                    SQL = "SELECT tab_id FROM orders_tabs WHERE order_id = " & orderID
                    ' The new tab id is read back by order_id and kept in tabID.
                    tabID = Query.SelectInteger(SQL, 0)
                End If

                ' Non-table methods get the save and checkout buttons and lose the table controls.
                btnSaveOrder.Visible = True
                btnCheckout.Visible = True

                ' hide the table button
                btnTables.Visible = False
                btnSendKit.Visible = False
                btnManage.Visible = False
                btnBarSelectTable.Visible = False

            Else

                ' Table orders need a table chosen in frmTableTransfer_Order, which must return
                ' OK. If the numGuests setting is "Y", a guest count dialog must also return OK,
                ' and its numGuests value is written to tables_info.
                btnSaveOrder.Visible = False
                btnCheckout.Visible = False

                ' show tables and manage buttons
                btnTables.Visible = True
                btnSendKit.Visible = True
                btnManage.Visible = True
                btnBarSelectTable.Visible = False

                ' if we are supposed to force select table do so, else let user go
                Dim ptableNumber As New frmTableTransfer_Order(userID, orderID)
                ptableNumber.formMain = Me
                ptableNumber.formLogin = formLogin

                Try
                    If ptableNumber.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
                Finally
                    ptableNumber.Dispose()
                End Try

                ' if we want to require numGuests do that now
                If Query.GetSetting("numGuests", "settings_pos", False, "") = "Y" Then

                    Dim pguests As New frmGuests
                    pguests.formMain = Me

                    Try
                        If pguests.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
                    Finally
                        pguests.Dispose()
                    End Try

                    SQL = "UPDATE tables_info SET numGuests = " & numGuests & " WHERE table_id = " & tableID
                    Query.NonQuery(SQL)

                End If
            End If

            ' The cart refreshes only when every dialog on this path has returned OK.
            ShowItems(dgvCart, orderID, False, False)

        End If

    End Sub

    Private Sub btnGiftcards_Click(sender As System.Object, e As System.EventArgs) Handles btnGiftCards.Click

        ' display giftcards form
        Dim pform As New frmGiftcards
        pform.formMain = Me

        Try
            pform.ShowDialog()
        Finally
            pform.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Sells a custom giftcard for an amount typed on the numpad into txtPrices. The amount must be
    ''' numeric and greater than 0; otherwise a message is shown and nothing is added.
    ''' </summary>
    Private Sub Button87_Click(sender As System.Object, e As System.EventArgs) Handles btnGiftcardCustom.Click

        ' clean price textbox
        txtPrices.Text = ""

        Dim pformNumpad As New frmNumPad("Enter giftcard amount.", False, False)
        pformNumpad.textBox = txtPrices

        Try
            pformNumpad.ShowDialog()
        Finally
            pformNumpad.Dispose()
        End Try

        If IsNumeric(txtPrices.Text) = False Then

            Dim pfrmGiftcard As New frmDialog("Item price must be a valid decimal.")

            Try
                pfrmGiftcard.ShowDialog()
            Finally
                pfrmGiftcard.Dispose()
            End Try

            Exit Sub
        End If

        If CDec(txtPrices.Text) <= 0 Then

            Dim pfrmGiftcard As New frmDialog("Item price must be a valid decimal.")

            Try
                pfrmGiftcard.ShowDialog()
            Finally
                pfrmGiftcard.Dispose()
            End Try

            Exit Sub

        End If

        ' Get uniqueID
        uniqueID = Order.GetUniqueID(My.Settings.terminal)

        ' custom giftcard
        giftcardID = 1

        ' sell a giftcard
        If My.Settings.online_gc = True Then

            ' With online_gc set, the online sell dialog must return OK. Otherwise the local sell
            ' dialog appears only when giftcard_proc is "Y" and valutec is not; in any other case
            ' the item is added with no sell dialog.
            Dim pform As New frmGiftcardOnline_Sell(txtPrices.Text, orderID, ticketID)
            pform.formMain = Me

            Try
                If pform.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            Finally
                pform.Dispose()
            End Try
        Else
            If Not Query.GetSetting("valutec", "settings_pos", False, "") = "Y" And Query.GetSetting("giftcard_proc", "settings_pos", False, "") = "Y" Then

                Dim pform As New frmGiftcard_Sell(txtPrices.Text, orderID, ticketID)
                pform.formMain = Me

                Try
                    If pform.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
                Finally
                    pform.Dispose()
                End Try

            End If
        End If

        ' Try to add item to cart
        Cart.AddCustomItem(orderID, txtPrices.Text, uniqueID, My.Settings.terminal, "Giftcard: " & Format(CDec(txtPrices.Text), "c"), 0, 0, 0, 0, ticketID, -1)

        ' Stores the giftcard id and value on the cart row matched by uniqueID.
        SQL = "UPDATE pending_order SET giftcard_id = " & giftcardID & ", giftcard_value = '" & CDec(txtPrices.Text) & "' WHERE unique_id = " & uniqueID
        Query.NonQuery(SQL)

        ShowItems(dgvCart, orderID, False, False)

        ' Get uniqueID
        uniqueID = Order.GetUniqueID(My.Settings.terminal)

    End Sub

    ''' <summary>
    ''' Returns from the tickets view to the listing for the current method. "L" goes back to the
    ''' order screen with a reset cart and categories, and other known methods show their pending
    ''' list. Every branch hides pnlTickets.
    ''' </summary>
    Private Sub Button102_Click(sender As System.Object, e As System.EventArgs)

        ' show awaiting pickup of current orders
        Select Case method

            Case "L"

                pnlOrder.Visible = True
                btnCurrentOrder.Visible = False
                pnlCart.Visible = True

                ' clean cart
                pnlCartReset()
                ShowItems(dgvCart, orderID, False, False)

                pnlTickets.Visible = False

                PopulateCategory()
            Case "T"

                pnlTakeoutPending.Visible = True
                PopulateTakeout()
                pnlTickets.Visible = False
            Case "V"

                pnlDelivery.Visible = True
                PopulateDelivery()
                pnlTickets.Visible = False
            Case "D"

                pnlDineIn.Visible = True
                PopulateDineIn()
                pnlTickets.Visible = False
            Case "B"

                pnlBarTabs.Visible = True
                PopulateTabs()
                pnlTickets.Visible = False
            Case Else

                pnlTickets.Visible = False
        End Select

    End Sub

    Private Sub Button228_Click(sender As System.Object, e As System.EventArgs)

        Dim pform As New frmAccountPayment
        pform.formMain = Me

        Try
            pform.ShowDialog()
        Finally
            pform.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Swaps the out-for-delivery panel for the pending deliveries list and reloads it.
    ''' </summary>
    Private Sub Button11_Click_2(sender As System.Object, e As System.EventArgs) Handles btnPendingDeliveryOrders.Click

        ' show pending delivery orders
        pnlDeliveryOut.Visible = False
        pnlDeliveryPending.Visible = True
        PopulateDelivery()
    End Sub

    ''' <summary>
    ''' Loads the selected out-for-delivery order for completion. It sets method to "VP", replaces
    ''' userID with the delivery's driver, and fills four ticket slots: bigTicket is the lowest
    ''' unpaid ticket, and ticket2 to ticket4 hold up to three others, unpaid first and then by
    ''' number.
    ''' </summary>
    Private Sub btnComplete_Click_1(sender As System.Object, e As System.EventArgs) Handles btnComplete.Click

        ' set global orderid
        orderID = dgvOut.SelectedRows(0).Cells(0).Value
        customerID = dgvOut.SelectedRows(0).Cells(1).Value
        addressID = dgvOut.SelectedRows(0).Cells(2).Value
        method = "VP"

        pnlTickets.Visible = True

        ' update bottom number
        Cart.UpdateTickets(orderID)

        ' set driver variable
        SQL = "SELECT TOP 1 driver_id FROM orders_delivery WHERE invoice_id = " & orderID
        userID = Query.SelectInteger(SQL, 0)

        SQL = "SELECT TOP 1 ticket FROM orders_tickets WHERE paid = 'N' AND order_id = " & orderID & " ORDER BY ticket "
        bigTicket = Query.SelectInteger(SQL, 0)

        ' The slots are cleared so that values from a previous order cannot survive when fewer
        ' tickets are found.
        ticket2 = 0
        ticket3 = 0
        ticket4 = 0

        Dim i As Integer = 0

        SQL = "SELECT TOP 3 ticket FROM orders_tickets WHERE order_id = " & orderID & " AND ticket <> " & bigTicket & " ORDER BY paid, ticket"

        Try

            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader

            Do While myReader.Read

                i += 1

                ' set ticket numbers
                Select Case i

                    Case 1
                        ticket2 = myReader.GetValue(0)
                    Case 2
                        ticket3 = myReader.GetValue(0)
                    Case 3
                        ticket4 = myReader.GetValue(0)
                End Select
            Loop

            myReader.Close()
            myCommand.Dispose()
            myConn.Close()

        Catch ex As Exception
            AppEventLog(ex, SQL)
        Finally
            ' Finally disposes the connection on both the success path and the failure path.
            myConn.Dispose()
        End Try

        ' Fill in empty tickets
        If ticket2 = 0 Then

            ' Empty slots take numbers after the highest ticket. With only ticket 1, this gives 2,
            ' 3 and 4; with tickets 1 and 2, ticket3 becomes 3 and ticket4 becomes 4.
            SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
            ticket2 = Query.SelectInteger(SQL, 0) + 1
            ticket3 = ticket2 + 1
            ticket4 = ticket2 + 2
        End If

        If ticket3 = 0 Then

            SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
            ticket3 = Query.SelectInteger(SQL, 0) + 1
            ticket4 = ticket3 + 1
        End If

        If ticket4 = 0 Then

            SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
            ticket4 = Query.SelectInteger(SQL, 0) + 1
        End If

        ' PopulateTickets builds the tickets panel from bigTicket and ticket2 through ticket4.
        PopulateTickets()

        ' hide delivery panel
        pnlDelivery.Visible = False

    End Sub
End Class
