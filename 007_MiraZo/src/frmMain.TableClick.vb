' Handles clicks on table buttons in the main order screen, reading the table id from the button's
' Tag and opening either that table's existing order or a fresh one. A free table is marked
' occupied in tables_info, its server is recorded in tables_users, an open event goes into
' tables_times, and an order id is linked to the table in tables_orders. For an occupied table,
' the handlers look up that link and load the order's items into dgvCart. The handlers share
' form-level state (tableID, orderID, ticketID, method, customerID, addressID, uniqueID,
' numGuests) with the rest of the form, resetting the customer fields first and setting the others
' as they go. Password and guest-count dialogs run before any database write, so cancelling them
' leaves the tables unchanged.
Option Explicit On

Imports System.Data.SqlClient
Imports MELRATRA
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Variables "

#End Region

#Region " Opens up Seat Card for Tickets"

    ''' <summary>
    ''' Marks the clicked table occupied and links it to whatever orderID already holds rather than
    ''' creating a new id. The tables_orders insert runs only if method is already "L", and the cart
    ''' is reset but not reloaded with ShowItems.
    ''' </summary>
    Private Sub TableClickAddOrderOpen(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The button Tag must convert to Integer; every table query below rebuilds its table id
        ' from the same Tag.
        tableID = CType(CType(sender, Button).Tag, Integer)
        customerID = 0
        addressID = 0
        numGuests = 0
        ' numGuests is zeroed first so the stored count is 0 when the setting is off; when it is
        ' "Y", whatever numGuests holds after frmGuests closes with OK is written to tables_info.
        If (Query.GetSetting("numGuests", "settings_pos", False, "") = "Y") Then
            Using f As New frmGuests()
                f.formMain = Me
                If f.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End Using

        End If

        ' Status '1' plus the current userID as server marks the table taken before the server
        ' link and the open-time row are added.
        SQL = "UPDATE tables_info SET status = '1', server_id = '" & userID & "', numGuests = '" & numGuests & "' WHERE table_id = '" & CType(CType(sender, Button).Tag, Integer) & "'"
        Query.NonQuery(SQL)

        SQL = "INSERT INTO tables_users (table_id, user_id) VALUES ('" & CType(sender, Button).Tag & "','" & userID & "')"
        Query.NonQuery(SQL)

        ' The timestamp from Time.returnTimeStamp is concatenated without quotes, so it goes in as
        ' a bare value, while the status 'O' records an open event.
        SQL = "INSERT INTO tables_times (employee_id, table_id, timestamp, status) VALUES ('" & userID & "','" & CType(sender, Button).Tag & "'," & Time.returnTimeStamp(Now()) & ",'O')"
        Query.NonQuery(SQL)

        ' catNum is set to 1 before PopulateCategory rebuilds the category buttons.
        catNum = 1
        Me.PopulateCategory()

        ' A fresh uniqueID for this terminal is taken each time an order screen is opened.
        uniqueID = Order.GetUniqueID(My.Settings.terminal)
        If method = "L" Then
            SQL = "INSERT INTO tables_orders (table_id, order_id,ticket_id) VALUES ('" & CType(CType(sender, Button).Tag, Integer) & "','" & ((orderID)) & "','1')"
            Query.NonQuery(SQL)
        End If

        pnlOrder.Visible = True
        btnCurrentOrder.Visible = False
        pnlCart.Visible = True
        pnlCartReset()
        pnlOrderType.Visible = False

    End Sub

#End Region

#Region " Tables "

    ''' <summary>
    ''' Moves the items of the current pending order onto the order already linked to the clicked
    ''' table, then shows that table's order.
    ''' </summary>
    Private Sub TableClickAddOrder(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tableID = CType(CType(sender, Button).Tag, Integer)
        customerID = 0
        addressID = 0

        catNum = 1
        Me.PopulateCategory()

        uniqueID = Order.GetUniqueID(My.Settings.terminal)
        SQL = "SELECT order_id FROM tables_orders WHERE table_id = " + CType(tableID, String)
        ' The right side runs first while SQL still holds the SELECT, so the table's order id is
        ' read before SQL is replaced. For example, with orderID 57 and the table linked to order
        ' 42, pending_order rows with id 57 and status 'O' get id 42, then orderID becomes 42 and
        ' the cart shows order 42.
        SQL = "UPDATE pending_order SET id = " & Query.SelectInteger(SQL, 0) & " WHERE id = " + CType(orderID, String) + " AND status = 'O'"
        Query.NonQuery(SQL)
        SQL = "SELECT order_id FROM tables_orders WHERE table_id = " + CType(tableID, String)
        orderID = Query.SelectInteger(SQL, 0)
        ShowItems(dgvCart, orderID, False, False)

        pnlOrder.Visible = True
        btnCurrentOrder.Visible = False
        pnlCart.Visible = True
        pnlCartReset()
        pnlOrderType.Visible = False
    End Sub

    ''' <summary>
    ''' Same merge as TableClickAddOrder, but it first requires the password of the first user_id
    ''' returned from tables_users for that table; cancelling leaves both orders untouched.
    ''' </summary>
    Private Sub TableClickOverrideAddOrder(ByVal sender As System.Object, ByVal e As System.EventArgs)

        customerID = 0
        addressID = 0

        tableID = CType(CType(sender, Button).Tag, Integer)
        SQL = "SELECT TOP 1 user_id FROM tables_users WHERE table_id = " + CType(tableID, String)
        Using f As New frmPassword("Enter server password to transfer order to table.", Query.SelectInteger(SQL, 0), "Other", "None", True, "")

            If f.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using


        catNum = 1
        Me.PopulateCategory()

        uniqueID = Order.GetUniqueID(My.Settings.terminal)
        SQL = "SELECT order_id FROM tables_orders WHERE table_id = " + CType(tableID, String)
        SQL = "UPDATE pending_order SET id = " & Query.SelectInteger(SQL, 0) & " WHERE id = " + CType(orderID, String) + " AND status = 'O'"
        Query.NonQuery(SQL)
        SQL = "SELECT order_id FROM tables_orders WHERE table_id = " + CType(tableID, String)
        orderID = Query.SelectInteger(SQL, 0)
        ShowItems(dgvCart, orderID, False, False)

        pnlOrder.Visible = True
        btnCurrentOrder.Visible = False
        pnlCart.Visible = True
        pnlCartReset()
        pnlOrderType.Visible = False
    End Sub

    ''' <summary>
    ''' Manager path for opening a table: it asks for the "all_tables" password, then opens the
    ''' existing order or starts a new one, and stores managerID as tempServerID.
    ''' </summary>
    Private Sub TableClickOverride(ByVal sender As System.Object, ByVal e As System.EventArgs)

        customerID = 0
        addressID = 0

        tableID = CType(CType(sender, Button).Tag, Integer)
        ' An orderID of 0 is treated further down as meaning the table has no open order.
        SQL = "SELECT order_id FROM tables_orders WHERE table_id = '" & CType(CType(sender, Button).Tag, Integer) & "'"
        orderID = Query.SelectInteger(SQL, 0)

        ' The ticket is the lowest-numbered unpaid ticket of the order. If none exists, counting
        ' starts at 1 and steps past each number that already has a paid ticket. For example, paid
        ' tickets 1 and 2 with no unpaid ticket give ticket 3.
        SQL = "SELECT TOP 1 ticket FROM orders_tickets WHERE paid = 'N' AND order_id = " + CType(orderID, String) + " ORDER BY ticket "
        If Query.NumRows(SQL) > 0 Then

            ticketID = Query.SelectInteger(SQL, 0)
        Else

            ticketID = 1
            Dim x As Integer = 0
            Dim ticketSQL As String
            Do Until x = 1
                ticketSQL = "SELECT null FROM orders_tickets WHERE paid = 'Y' AND ticket = " + CType(ticketID, String) + " AND order_id = " + CType(orderID, String)
                If Query.NumRows(ticketSQL) > 0 Then
                    ticketID = ticketID + 1
                Else
                    x = 1
                End If

            Loop
        End If
        btnTIcket.Text = CType(ticketID, String)
        btnTicketShow.Text = "Ticket #" & ticketID
        ' In both branches the password dialog comes before any change, and cancelling exits with
        ' only the ticket display updated.
        If orderID <> 0 Then

            Using f As New frmPassword("Access table?", 0, "Main", "all_tables", True, "")
                f.formMain = Me
                f.formLogin = formLogin
                If f.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End Using

            ' After the password dialog succeeds, tempServerID takes managerID instead of the 0
            ' that TableClick uses.
            tempServerID = managerID
            method = "L"
            Dim status As Integer
            SQL = "SELECT status, customer_id, address_id FROM tables_info WHERE table_id = '" & CType(sender, Button).Tag & "'"
            ' The same SELECT is run once per column, with the second argument picking the column:
            ' 0 status, 1 customer_id, 2 address_id.
            status = Query.SelectInteger(SQL, 0)
            customerID = Query.SelectInteger(SQL, 1)
            addressID = Query.SelectInteger(SQL, 2)
            uniqueID = Order.GetUniqueID(My.Settings.terminal)

            catNum = 1
            Me.PopulateCategory()

            ShowItems(dgvCart, orderID, False, False)


            pnlOrderType.Visible = False
            pnlOrder.Visible = True
            btnCurrentOrder.Visible = False
            pnlCart.Visible = True
            pnlCartReset()
            ' Table orders hide checkout and save, and show the tables, send-to-kitchen and manage
            ' buttons.
            btnCheckout.Visible = False
            btnTables.Visible = True
            btnSendKit.Visible = True
            btnManage.Visible = True
            btnBarSelectTable.Visible = False
            btnSaveOrder.Visible = False
            ShowOrderInfo()
        Else

            ' No order is linked, so after the password dialog the table is opened as new,
            ' following the same steps as the new-table branch of TableClick.
            Using f As New frmPassword("Access table?", 0, "Main", "all_tables", True, "")
                f.formMain = Me
                f.formLogin = formLogin
                If f.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End Using

            tempServerID = managerID
            method = "L"
            ticketID = 1
            btnTIcket.Text = CType(ticketID, String)
            btnTicketShow.Text = "Ticket #" & ticketID
            method = "L"
            numGuests = 0
            If (Query.GetSetting("numGuests", "settings_pos", False, "") = "Y") Then
                Using f As New frmGuests()
                    f.formMain = Me
                    If f.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                End Using
            End If

            SQL = "UPDATE tables_info SET status = '1', server_id = '" & userID & "', numGuests = '" & numGuests & "' WHERE table_id = '" & CType(CType(sender, Button).Tag, Integer) & "'"
            Query.NonQuery(SQL)

            SQL = "INSERT INTO tables_users (table_id, user_id) VALUES ('" & CType(sender, Button).Tag & "','" & userID & "')"
            Query.NonQuery(SQL)

            SQL = "INSERT INTO tables_times (employee_id, table_id, timestamp, status) VALUES ('" & userID & "','" & CType(sender, Button).Tag & "'," & Time.returnTimeStamp(Now()) & ",'O')"
            Query.NonQuery(SQL)

            catNum = 1
            Me.PopulateCategory()

            uniqueID = Order.GetUniqueID(My.Settings.terminal)
            ' A brand-new order id is created for this terminal and converted to Double before
            ' storing.
            orderID = CType(Order.CreateOrderID(My.Settings.terminal), Double)

            ' method was set to "L" just above, so the table-to-order link is always inserted in
            ' this branch.
            If method = "L" Then
                SQL = "INSERT INTO tables_orders (table_id, order_id,ticket_id) VALUES ('" & CType(CType(sender, Button).Tag, Integer) & "','" & ((orderID)) & "','1')"
                Query.NonQuery(SQL)
            End If

            ShowItems(dgvCart, orderID, False, False)

            pnlOrderType.Visible = False
            pnlOrder.Visible = True
            btnCurrentOrder.Visible = False
            pnlCart.Visible = True
            pnlCartReset()
            btnCheckout.Visible = False
            btnSaveOrder.Visible = False
            btnTables.Visible = True
            btnSendKit.Visible = True
            btnManage.Visible = True
            btnBarSelectTable.Visible = False
            ' A new table always starts on ticket 1 and seat 1.
            btnTIcket.Text = CType(1, String)
            btnSeat.Text = CType(1, String)
            btnShowSeat.Text = "Seat #" + btnSeat.Text
            pnlOptions.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Normal table click. It clears editOrder and logTill, finds the table's order, picks the
    ''' ticket, then opens the order as a table order, as a bar tab, or as a new table.
    ''' </summary>
    Private Sub TableClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        editOrder = False
        customerID = 0
        addressID = 0
        logTill = False

        tableID = CType(CType(sender, Button).Tag, Integer)
        SQL = "SELECT order_id FROM tables_orders WHERE table_id = '" & CType(CType(sender, Button).Tag, Integer) & "'"
        orderID = Query.SelectInteger(SQL, 0)

        ' Cart.UpdateTickets runs on the order before orders_tickets is queried, so the ticket
        ' choice below sees the updated rows.
        Cart.UpdateTickets(CType(orderID, Integer))

        SQL = "SELECT TOP 1 ticket FROM orders_tickets WHERE paid = 'N' AND order_id = " + CType(orderID, String) + " ORDER BY ticket "
        If Query.NumRows(SQL) > 0 Then

            ticketID = Query.SelectInteger(SQL, 0)
        Else

            ticketID = 1
            Dim x As Integer = 0
            Do Until x = 1
                SQL = "SELECT null FROM orders_tickets WHERE paid = 'Y' AND ticket = " + CType(ticketID, String) + " AND order_id = " + CType(orderID, String)
                If Query.NumRows(SQL) > 0 Then
                    ticketID = ticketID + 1
                Else
                    x = 1
                End If

            Loop
        End If
        btnTIcket.Text = CType(ticketID, String)
        btnTicketShow.Text = "Ticket #" & ticketID
        ' A normal click carries no override server, so tempServerID is 0.
        tempServerID = 0


        If orderID <> 0 Then

            ' An order that has a row in orders_tabs is opened as a tab with method "B"; otherwise
            ' it is opened as a table order with method "L".
            SQL = "SELECT order_id FROM orders_tabs WHERE order_id = " & orderID
            If Query.NumRows(SQL) = 0 Then
                Dim status As Integer
                Dim tableNum As String
                method = "L"

                ' Column 1 feeds the "Table:" label, and column 2 restores the guest count saved
                ' when the table was opened.
                SQL = "SELECT status, table_number, numGuests, customer_id, address_id FROM tables_info WHERE table_id = '" & CType(sender, Button).Tag & "'"
                status = Query.SelectInteger(SQL, 0)
                tableNum = Query.SelectString(SQL, 1)
                customerID = Query.SelectInteger(SQL, 3)
                addressID = Query.SelectInteger(SQL, 4)
                Me.numGuests = Query.SelectInteger(SQL, 2)

                uniqueID = Order.GetUniqueID(My.Settings.terminal)

                lblCustomer.Text = "Table: " + tableNum

                catNum = 1
                Me.PopulateCategory()

                ShowItems(dgvCart, orderID, False, False)

                pnlOrderType.Visible = False
                pnlOrder.Visible = True
                btnCurrentOrder.Visible = False
                pnlCart.Visible = True
                pnlCartReset()
                btnCheckout.Visible = False
                btnTables.Visible = True
                btnSendKit.Visible = True
                btnManage.Visible = True
                btnBarSelectTable.Visible = False
                btnSaveOrder.Visible = False
                btnSeat.Text = CType(1, String)
                btnShowSeat.Text = "Seat #" + btnSeat.Text
                pnlOptions.Visible = False

                ShowOrderInfo()
            Else

                btnCurrentOrder.Enabled = True

                ' The tab's id and customer come from orders_tabs, which replaces the customerID
                ' reset to 0 at the start.
                SQL = "SELECT tab_id, customer_id FROM orders_tabs WHERE order_id = '" + CType(orderID, String) + "'"
                method = "B"
                customerID = Query.SelectInteger(SQL, 1)
                tabID = Query.SelectInteger(SQL, 0)

                ' Same lowest-unpaid-or-next-free ticket search as above, run again for the tab.
                SQL = "SELECT TOP 1 ticket FROM orders_tickets WHERE paid = 'N' AND order_id = " + CType(orderID, String) + " ORDER BY ticket "
                If Query.NumRows(SQL) > 0 Then

                    ticketID = Query.SelectInteger(SQL, 0)
                Else

                    ticketID = 1
                    Dim x As Integer = 0
                    Do Until x = 1
                        SQL = "SELECT null FROM orders_tickets WHERE paid = 'Y' AND ticket = " + CType(ticketID, String) + " AND order_id = " + CType(orderID, String)
                        If Query.NumRows(SQL) > 0 Then
                            ticketID = ticketID + 1
                        Else
                            x = 1
                        End If

                    Loop
                End If
                btnTIcket.Text = CType(ticketID, String)
                btnTicketShow.Text = "Ticket #" & ticketID

                pnlBarTabs.Visible = False
                pnlOrder.Visible = True
                btnCurrentOrder.Visible = False
                pnlCart.Visible = True
                pnlCartReset()
                catNum = 1
                Me.PopulateCategory()
                ' Tabs, unlike table orders, show the checkout and save buttons.
                btnCheckout.Visible = True
                btnSaveOrder.Visible = True
                uniqueID = Order.GetUniqueID(My.Settings.terminal)
                ShowItems(dgvCart, orderID, False, False)
            End If

        Else


            ' No order is linked, so the table is opened fresh on ticket 1.
            ticketID = 1
            btnTIcket.Text = CType(ticketID, String)
            btnTicketShow.Text = "Ticket #" & ticketID

            method = "L"
            numGuests = 0
            ' Cancelling the guest dialog exits before the table is marked occupied or any order
            ' id is created.
            If (Query.GetSetting("numGuests", "settings_pos", False, "") = "Y") Then
                Using f As New frmGuests()
                    f.formMain = Me
                    If f.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                End Using
            End If


            SQL = "UPDATE tables_info SET status = '1', server_id = '" & userID & "', numGuests = '" & numGuests & "' WHERE table_id = '" & CType(CType(sender, Button).Tag, Integer) & "'"
            Query.NonQuery(SQL)

            SQL = "INSERT INTO tables_users (table_id, user_id) VALUES ('" & CType(sender, Button).Tag & "','" & userID & "')"
            Query.NonQuery(SQL)

            SQL = "INSERT INTO tables_times (employee_id, table_id, timestamp, status) VALUES ('" & userID & "','" & CType(sender, Button).Tag & "'," & Time.returnTimeStamp(Now()) & ",'O')"
            Query.NonQuery(SQL)

            catNum = 1
            Me.PopulateCategory()

            uniqueID = Order.GetUniqueID(My.Settings.terminal)
            ' The order id is created only after the table rows are written, and it is then linked
            ' through tables_orders.
            orderID = CType(Order.CreateOrderID(My.Settings.terminal), Double)

            If method = "L" Then
                SQL = "INSERT INTO tables_orders (table_id, order_id,ticket_id) VALUES ('" & CType(CType(sender, Button).Tag, Integer) & "','" & ((orderID)) & "','1')"
                Query.NonQuery(SQL)
            End If

            ShowItems(dgvCart, orderID, False, False)
            pnlOrderType.Visible = False
            pnlOrder.Visible = True
            btnCurrentOrder.Visible = False
            pnlCart.Visible = True
            pnlCartReset()
            btnCheckout.Visible = False
            btnSaveOrder.Visible = False
            btnTables.Visible = True
            btnSendKit.Visible = True
            btnManage.Visible = True
            btnBarSelectTable.Visible = False

            btnTIcket.Text = CType(1, String)
            btnSeat.Text = CType(1, String)
            btnShowSeat.Text = "Seat #" + btnSeat.Text
            pnlOptions.Visible = False

        End If


    End Sub

#End Region

#Region " Item Scroll Click "

#Region " Button Up "

    ''' <summary>
    ''' Scrolls dgvCart so the first shown row moves five rows further down. Setting an index past
    ''' the last row throws, and the empty Catch leaves the view where it was. For example, with 10
    ''' rows and row 8 shown first, index 13 is out of range and nothing moves.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim temp As Integer
        temp = dgvCart.FirstDisplayedScrollingRowIndex
        ' With no rows, FirstDisplayedScrollingRowIndex is -1, so scrolling is skipped entirely.
        If dgvCart.Rows.Count > 0 Then
            Try
                dgvCart.FirstDisplayedScrollingRowIndex = temp + 5
            Catch
            End Try

        End If
    End Sub

#End Region

#End Region

End Class
