' Drives the ticket screens of the main form, the order-lookup keypad and the start of a new bar
' tab, all through form-level fields shared with other parts of frmMain. Clicks on a ticket grid
' act as a small mode machine: the splitItems or removeSplit flag chooses a split or an unsplit of
' the clicked row, and with neither flag set the row's id is kept in ticketItem and moving turns
' on. A later click on a grid (TicketClick2) then writes that item to the grid's ticket number.
' The keypad buttons build txtLookup digit by digit, and Button170 resolves it to an open order,
' setting orderID, method and tableID before it opens checkout or prepares bigTicket and ticket2
' to ticket4 for PopulateTickets. The SQL, myConn, myCommand and myReader fields are reused by
' every method, so each query overwrites the last one.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Net.Mail
Imports ObtaDor
Imports GalleTia
Imports MELRATRA
Imports Microsoft.SqlServer
Imports System.Linq
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "TICKET"
#Region "ITEMS"
    ''' <summary>
    ''' Cell-click handler for a ticket grid, and it does nothing while moving is set. The sender
    ''' must be a DataGridView whose Tag holds its ticket number, and column 0 of each row holds the
    ''' pending_order unique_id.
    ''' </summary>
    Private Sub TicketClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)

        If Not moving Then

            Dim row As Integer = e.RowIndex
            Dim ticketID As Integer = DirectCast(sender, DataGridView).Tag
            ' Header cells report RowIndex -1, so clicks on them are ignored.
            If row > -1 Then
                Dim uniqueID As Integer = DirectCast(sender, DataGridView).Rows(row).Cells(0).Value
                ' The split flag and button colour are reset before the numpad opens, so a
                ' cancelled numpad still leaves split mode off.
                If splitItems Then
                    splitItems = False
                    btnSplit.Tag = "btnColorBlue"
                    frmLogin.applyButtonTheme(btnSplit)
                    Dim numpad As New frmNumPad("Split Item - How Many Times?", False, False)
                    numpad.textBox = txtSplit
                    Using (numpad)
                        If numpad.ShowDialog <> Windows.Forms.DialogResult.OK Then
                            Exit Sub
                        End If
                    End Using
                    ' The comparison converts txtSplit.Text to a number, so "21" is rejected with
                    ' a message and "20" is allowed through.
                    If txtSplit.Text > 20 Then
                        Using danger As New frmDialog("Splitting items limited to 20 times.")
                            danger.ShowDialog()
                        End Using
                        Exit Sub
                    End If
                    ' Cart.SplitItem gets the row id, the typed count and this terminal, and the
                    ' grids are rebuilt afterwards.
                    Cart.SplitItem(uniqueID, txtSplit.Text, My.Settings.terminal)
                    If method = "L" Then
                        PopulateTickets()
                    Else
                        PopulateTickets()
                    End If
                ElseIf removeSplit Then
                    ' Unsplit mode is cleared and its button recoloured before the database work,
                    ' so each unsplit needs a fresh press of btnUnsplit.
                    removeSplit = False
                    btnUnsplit.Tag = "btnColorRed"
                    frmLogin.applyButtonTheme(btnUnsplit)
                    ' A non-zero oriUniqueID marks the clicked row as a piece of a split, so its
                    ' parent is restored. Zero means the clicked row is treated as the parent.
                    SQL = "SELECT oriUniqueID FROM pending_order WHERE unique_id = " & uniqueID
                    Dim oriUniqueID As Integer = Query.SelectInteger(SQL, 0)
                    If oriUniqueID <> 0 Then
                        ' Restores the parent's price from oriPrice where oriPrice is non-zero and
                        ' the row is open ('O'), then deletes every open row pointing at it.
                        ' Example: clicking row 502 whose oriUniqueID is 500 restores row 500 and
                        ' deletes all open pending_order and pending_options rows with oriUniqueID
                        ' 500, 502 included.
                        SQL = "UPDATE pending_order SET price = oriPrice WHERE unique_id = " & oriUniqueID & " AND oriPrice != 0 AND status = 'O'"
                        Query.NonQuery(SQL)
                        SQL = "UPDATE pending_options SET price = oriPrice WHERE unique_id = " & oriUniqueID & " AND oriPrice != 0 AND status = 'O'"
                        Query.NonQuery(SQL)
                        SQL = "DELETE FROM pending_order WHERE oriUniqueID = " & oriUniqueID & " AND status = 'O'"
                        Query.NonQuery(SQL)
                        SQL = "DELETE FROM pending_options WHERE oriUniqueID = " & oriUniqueID & " AND status = 'O'"
                        Query.NonQuery(SQL)
                    Else
                        ' Same four statements keyed on the clicked id, for when the parent row
                        ' itself was clicked.
                        SQL = "UPDATE pending_order SET price = oriPrice WHERE unique_id = " & uniqueID & " AND oriPrice != 0 AND status = 'O'"
                        Query.NonQuery(SQL)
                        SQL = "UPDATE pending_options SET price = oriPrice WHERE unique_id = " & uniqueID & " AND oriPrice != 0 AND status = 'O'"
                        Query.NonQuery(SQL)
                        SQL = "DELETE FROM pending_order WHERE oriUniqueID = " & uniqueID & " AND status = 'O'"
                        Query.NonQuery(SQL)
                        SQL = "DELETE FROM pending_options WHERE oriUniqueID = " & uniqueID & " AND status = 'O'"
                        Query.NonQuery(SQL)
                    End If
                    If method = "L" Then
                        PopulateTickets()
                    Else
                        PopulateTickets()
                    End If
                Else
                    ' With no mode set, the click starts a move. The id is remembered and further
                    ' clicks here are ignored until moving is cleared.
                    ticketItem = uniqueID
                    moving = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Completes a move started in TicketClick. The target ticket comes from the clicked grid's
    ''' Tag, and nothing happens unless moving is set.
    ''' </summary>
    Private Sub TicketClick2(sender As Object, e As System.EventArgs)

        Dim ticketID As Integer = DirectCast(sender, DataGridView).Tag
        If moving Then
            ' Reassigns the remembered pending_order row to the target ticket.
            SQL = "UPDATE pending_order SET ticket = '" & ticketID & "' WHERE unique_id = '" & ticketItem & "'"
            Query.NonQuery(SQL)
            If method = "L" Then
                ' For method "L", a tables_orders row linking the table, order and ticket is added
                ' only when none exists yet, so moving several items to one ticket creates a
                ' single link.
                SQL = "SELECT * FROM tables_orders WHERE table_id = '" & tableID & "' AND ticket_id = '" & ticketID & "'"
                Try
                    myConn = New SqlConnection(myConnString)
                    myConn.Open()
                    myCommand = New SqlCommand(SQL, myConn)
                    myReader = myCommand.ExecuteReader()
                    If Not myReader.HasRows Then
                        SQL = "INSERT INTO tables_orders (table_id, order_id, ticket_id) VALUES ('" & tableID & "','" & orderID & "','" & ticketID & "')"
                        Query.NonQuery(SQL)
                    End If
                    myReader.Close()
                    myCommand.Dispose()
                    myConn.Close()
                    myConn.Dispose()
                Catch ex As Exception
                    ' A failure is only shown in a message box. The item's ticket has already been
                    ' changed at this point.
                    MessageBox.Show(ex.Message)
                    myConn.Dispose()
                End Try
            End If
            If method = "L" Then
                PopulateTickets()
            Else
                PopulateTickets()
            End If

            ' moving is not cleared here. tmrMoving is started after the grids are repopulated.
            tmrMoving.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Raises the first displayed row index by one, which shows later rows. The guard keeps the
    ''' index below RowCount.
    ''' </summary>
    Private Sub ClickButtonUp(sender As Object, e As System.EventArgs)
        Dim i As Integer = dgvTicket1.FirstDisplayedScrollingRowIndex
        If i + 1 < dgvTicket1.RowCount Then
            dgvTicket1.FirstDisplayedScrollingRowIndex = i + 1
        End If
    End Sub

    ''' <summary>
    ''' Lowers the first displayed row index by one, stopping at row 0.
    ''' </summary>
    Private Sub ClickBigUp(sender As Object, e As System.EventArgs)
        Dim i As Integer = dgvTicket1.FirstDisplayedScrollingRowIndex
        If i > 0 Then
            dgvTicket1.FirstDisplayedScrollingRowIndex = i - 1
        End If
    End Sub

    ''' <summary>
    ''' Same step as ClickButtonUp with an extra i &gt;= 0 check, because
    ''' FirstDisplayedScrollingRowIndex is -1 when no row is displayed.
    ''' </summary>
    Private Sub ClickBigDown(sender As Object, e As System.EventArgs)
        Dim i As Integer = dgvTicket1.FirstDisplayedScrollingRowIndex
        If i >= 0 AndAlso i + 1 < dgvTicket1.RowCount Then
            dgvTicket1.FirstDisplayedScrollingRowIndex = i + 1
        End If
    End Sub

    ''' <summary>
    ''' Lowers the first displayed row index by one, stopping at row 0.
    ''' </summary>
    Private Sub ClickButtonDown(sender As Object, e As System.EventArgs)
        Dim i As Integer = dgvTicket1.FirstDisplayedScrollingRowIndex
        If i > 0 Then
            dgvTicket1.FirstDisplayedScrollingRowIndex = i - 1
        End If
    End Sub

    ''' <summary>
    ''' Scrolls only when there are more than 22 rows, putting the first shown row 20 from the end.
    ''' Example: 30 rows sets index 10, so rows 10 to 29 are in view. With 21 or 22 rows nothing
    ''' moves.
    ''' </summary>
    Private Sub ClickButtonBottom(sender As Object, e As System.EventArgs)
        Dim i As Integer = dgvTicket1.RowCount
        If i > 22 Then
            dgvTicket1.FirstDisplayedScrollingRowIndex = i - 20
        End If
    End Sub

    ''' <summary>
    ''' Jumps dgvTicket1 back to its first row.
    ''' </summary>
    Private Sub ClickButtonTop(sender As Object, e As System.EventArgs)
        dgvTicket1.FirstDisplayedScrollingRowIndex = 0
    End Sub

#End Region
#Region "SETTINGS"
    ''' <summary>
    ''' When the override_transfer setting is "Y", a password dialog must return OK first. The
    ''' clicked button's Tag is passed as the ticket to frmTableTransfer_Ticket, and the grids are
    ''' refreshed only if the transfer returns OK.
    ''' </summary>
    Private Sub ClickTransfer(sender As Object, e As System.EventArgs)
        If Query.GetSetting("override_transfer", "settings_pos", False, "") = "Y" Then
            Using password As New frmPassword("Transfer Ticket?", 0, "Main", "transfer", True, "")
                password.formMain = Me
                password.formLogin = formLogin
                If password.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        End If

        Using transfer As New frmTableTransfer_Ticket(userID, orderID, DirectCast(sender, Button).Tag)
            transfer.formMain = Me
            If transfer.ShowDialog = Windows.Forms.DialogResult.OK Then
                If method = "L" Then
                    PopulateTickets()
                Else
                    PopulateTickets()
                End If
            End If
        End Using
    End Sub

#End Region
#Region "NUMPAD"
    ''' <summary>
    ''' Picks the ticket to open for the current order. It uses the value of the unpaid-ticket query
    ''' when any unpaid row exists. Otherwise it counts up from 1 to the first number with no paid
    ''' row; for example, with tickets 1 and 2 paid it opens ticket 3.
    ''' </summary>
    Private Sub btnManage_Click(sender As Object, e As System.EventArgs)
        showInfo = False
        SQL = "SELECT ticket FROM orders_tickets WHERE paid = 'N' AND order_id = " & orderID
        If Query.NumRows(SQL) > 0 Then
            ticketID = Query.SelectInteger(SQL, 0)
        Else
            ticketID = 1
            Dim counter As Integer = 0
            ' counter only serves as the exit flag. The loop runs one query per paid ticket it
            ' steps over.
            Do Until counter = 1
                SQL = "SELECT null FROM orders_tickets WHERE paid = 'Y' AND ticket = " & ticketID & " AND order_id = " & orderID
                If Query.NumRows(SQL) > 0 Then
                    ticketID = ticketID + 1
                Else
                    counter = 1
                End If
            Loop
        End If
        ' The chosen number is shown on both ticket buttons before the view switches to the order
        ' panel with its cart.
        btnTIcket.Text = ticketID
        btnTicketShow.Text = "Ticket #" & ticketID
        pnlCartReset()
        transfer = 0
        pnlKitchen.Visible = False
        pnlCartReset()
        pnlCPanel.Visible = False
        pnlTickets.Visible = False
        pnlOrderType.Visible = False
        pnlOrder.Visible = True
        btnCurrentOrder.Visible = False
        pnlCart.Visible = True
        pnlCartReset()
        ' Fills dgvCart with the items of the current order.
        ShowItems(dgvCart, orderID, False, False)
    End Sub

    ''' <summary>
    ''' Resolves the typed lookup number to an open (status 'O') order. Single quotes are doubled
    ''' before the text goes into the query. An order id of 0 counts as not found, and the same
    ''' query is re-run for each column read.
    ''' </summary>
    Private Sub Button170_Click(sender As System.Object, e As System.EventArgs) Handles Button170.Click

        SQL = "SELECT order_id, ticket_id, method, table_id FROM orders_lookup WHERE lookup_id = '" & txtLookup.Text.Replace("'", "''") & "' AND status = 'O'"
        If Query.SelectInteger(SQL, 0) <> 0 Then
            orderID = Query.SelectInteger(SQL, 0)
            method = Query.SelectString(SQL, 2).Trim
            tableID = Query.SelectInteger(SQL, 3)
            ' This local ticketID hides the form's ticketID field, so the field keeps its old
            ' value and only checkout receives the looked-up ticket.
            Dim ticketID As Integer = Query.SelectInteger(SQL, 1)
            ' For method "VP", settling is refused unless the matching orders_pending row has
            ' status 'D'.
            If Query.SelectString(SQL, 2) = "VP" Then
                If Query.SelectString("SELECT status FROM orders_pending WHERE id = '" & Query.SelectInteger(SQL, 0) & "'", 0) <> "D" Then
                    Using danger As New frmDialog("This order has not been signed out for delivery yet and can not be settled until then.")
                        danger.ShowDialog()
                    End Using
                    Exit Sub
                End If
            End If
            If method = "L" Then
                ' When pending_checkout is "Y", the order's items are loaded into cartItems and
                ' cartOptions, and frmCheckout opens with the ticket, order, customer and table.
                If Query.GetSetting("pending_checkout", "settings_pos", False, "") = "Y" Then
                    Cart.LoadCart(cartItems, cartOptions, orderID)
                    Using trout As New frmCheckout
                        trout._TicketID = ticketID
                        trout._OrderID = orderID
                        trout._Chars = chars
                        trout._CustID = customerID
                        trout.tableID = tableID
                        trout.formMain = Me
                        trout.ShowDialog()
                    End Using
                Else
                    ' SQL still holds the lookup query here, so column 3 is the order's table id
                    ' used to read numGuests.
                    Dim tableQuery As String = "SELECT numGuests FROM tables_info WHERE table_id = '" & Query.SelectInteger(SQL, 3) & "'"
                    numGuests = Query.SelectInteger(tableQuery, 0)
                    ' bigTicket becomes the lowest unpaid ticket of the order.
                    SQL = "SELECT TOP 1 ticket FROM orders_tickets WHERE paid = 'N' AND order_id = " & orderID & " ORDER BY ticket "
                    bigTicket = Query.SelectInteger(SQL, 0)
                    ticket2 = 0
                    ticket3 = 0
                    ticket4 = 0
                    Dim ticketCount As Integer = 0

                    ' Up to three other tickets fill ticket2 to ticket4 in order, unpaid ones
                    ' first because 'N' sorts before 'Y', then by number. A failure is logged, and
                    ' the Finally block disposes the connection either way.
                    SQL = "SELECT TOP 3 ticket FROM orders_tickets WHERE order_id = " & orderID & " AND ticket <> " & bigTicket & " ORDER BY paid, ticket"
                    Try
                        myConn = New SqlConnection(myConnString)
                        myConn.Open()
                        myCommand = New SqlCommand(SQL, myConn)
                        myReader = myCommand.ExecuteReader()
                        While myReader.Read()
                            ticketCount = ticketCount + 1
                            Select Case ticketCount
                                Case 1
                                    ticket2 = myReader.GetValue(0)
                                Case 2
                                    ticket3 = myReader.GetValue(0)
                                Case 3
                                    ticket4 = myReader.GetValue(0)
                            End Select
                        End While
                        myReader.Close()
                        myCommand.Dispose()
                        myConn.Close()
                    Catch ex As Exception
                        ErrorLog.AppEventLog(ex, SQL)
                    Finally
                        myConn.Dispose()
                    End Try
                    ' Against an Integer, "= Nothing" means zero, so any unfilled slot gets a
                    ' number above the current maximum. Example: with tickets 1 and 2, bigTicket
                    ' is 1 and ticket2 is 2. ticket3 is 0, so MAX gives 2, and ticket3 and ticket4
                    ' become 3 and 4.
                    If ticket2 = Nothing Then
                        SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
                        ticket2 = Query.SelectInteger(SQL, 0) + 1
                        ticket3 = ticket2 + 1
                        ticket4 = ticket2 + 2
                    End If

                    If ticket3 = Nothing Then
                        SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
                        ticket3 = Query.SelectInteger(SQL, 0) + 1
                        ticket4 = ticket3 + 1
                    End If
                    If ticket4 = Nothing Then
                        SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
                        ticket4 = Query.SelectInteger(SQL, 0) + 1
                    End If
                    ' Shows the ticket panel in place of the pending orders. Only the "L" branch
                    ' sets logTill.
                    PopulateTickets()
                    pnlTickets.Visible = True
                    pnlPendingOrders.Visible = False
                    logTill = True
                End If
            Else
                ' Same flow for the other methods. Checkout opens when pending_checkout is "Y",
                ' and otherwise the ticket slots are prepared.
                If Query.GetSetting("pending_checkout", "settings_pos", False, "") = "Y" Then
                    Cart.LoadCart(cartItems, cartOptions, orderID)
                    Using trout As New frmCheckout
                        trout._TicketID = ticketID
                        trout._OrderID = orderID
                        trout._Chars = chars
                        trout._CustID = customerID
                        trout.tableID = tableID
                        trout.formMain = Me
                        trout.ShowDialog()
                    End Using
                Else
                    ' Bar orders ("B") load their tab_id from orders_tabs. Other methods read
                    ' numGuests for the table in column 3 of the lookup query, as in the "L"
                    ' branch.
                    If method = "B" Then
                        SQL = "SELECT tab_id FROM orders_tabs WHERE order_id = " & orderID
                        tabID = Query.SelectInteger(SQL, 0)
                    Else
                        Dim tableQuery As String = "SELECT numGuests FROM tables_info WHERE table_id = '" & Query.SelectInteger(SQL, 3) & "'"
                        numGuests = Query.SelectInteger(tableQuery, 0)
                    End If
                    SQL = "SELECT TOP 1 ticket FROM orders_tickets WHERE paid = 'N' AND order_id = " & orderID & " ORDER BY ticket "
                    bigTicket = Query.SelectInteger(SQL, 0)
                    ticket2 = 0
                    ticket3 = 0
                    ticket4 = 0
                    Dim ticketCount As Integer = 0

                    ' Same ticket gathering as the "L" branch: unpaid tickets first, then by
                    ' number, at most three besides bigTicket.
                    SQL = "SELECT TOP 3 ticket FROM orders_tickets WHERE order_id = " & orderID & " AND ticket <> " & bigTicket & " ORDER BY paid, ticket"
                    Try
                        myConn = New SqlConnection(myConnString)
                        myConn.Open()
                        myCommand = New SqlCommand(SQL, myConn)
                        myReader = myCommand.ExecuteReader()
                        While myReader.Read()
                            ticketCount = ticketCount + 1
                            Select Case ticketCount
                                Case 1
                                    ticket2 = myReader.GetValue(0)
                                Case 2
                                    ticket3 = myReader.GetValue(0)
                                Case 3
                                    ticket4 = myReader.GetValue(0)
                            End Select
                        End While
                        myReader.Close()
                        myCommand.Dispose()
                        myConn.Close()
                    Catch ex As Exception
                        ErrorLog.AppEventLog(ex, SQL)
                    Finally
                        myConn.Dispose()
                    End Try

                    ' Same gap filling as above, numbering new ticket slots past the highest
                    ' existing ticket.
                    If ticket2 = Nothing Then
                        SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
                        ticket2 = Query.SelectInteger(SQL, 0) + 1
                        ticket3 = ticket2 + 1
                        ticket4 = ticket2 + 2
                    End If
                    If ticket3 = Nothing Then
                        SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
                        ticket3 = Query.SelectInteger(SQL, 0) + 1
                        ticket4 = ticket3 + 1
                    End If
                    If ticket4 = Nothing Then
                        SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
                        ticket4 = Query.SelectInteger(SQL, 0) + 1
                    End If
                    PopulateTickets()
                    pnlTickets.Visible = True
                    pnlPendingOrders.Visible = False

                End If
            End If
            ' The lookup box is cleared after a found order and after a miss, so each lookup
            ' starts from empty.
            txtLookup.Text = ""
        Else
            Using danger As New frmDialog("No orders found with this lookup number.")
                danger.ShowDialog()
            End Using
            txtLookup.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Button159 to Button169 form the lookup keypad: each appends one digit to txtLookup, except
    ''' Button168, which clears it.
    ''' </summary>
    Private Sub Button169_Click(sender As System.Object, e As System.EventArgs) Handles Button169.Click
        txtLookup.Text += "0"
    End Sub

    Private Sub Button168_Click(sender As System.Object, e As System.EventArgs) Handles Button168.Click
        txtLookup.Text = ""
    End Sub

    Private Sub Button167_Click(sender As System.Object, e As System.EventArgs) Handles Button167.Click
        txtLookup.Text += "9"
    End Sub

    Private Sub Button166_Click(sender As System.Object, e As System.EventArgs) Handles Button166.Click
        txtLookup.Text += "8"
    End Sub

    Private Sub Button165_Click(sender As System.Object, e As System.EventArgs) Handles Button165.Click
        txtLookup.Text += "7"
    End Sub

    Private Sub Button164_Click(sender As System.Object, e As System.EventArgs) Handles Button164.Click
        txtLookup.Text += "6"
    End Sub

    Private Sub Button163_Click(sender As System.Object, e As System.EventArgs) Handles Button163.Click
        txtLookup.Text += "5"
    End Sub

    Private Sub Button162_Click(sender As System.Object, e As System.EventArgs) Handles Button162.Click
        txtLookup.Text += "4"
    End Sub

    Private Sub Button161_Click(sender As System.Object, e As System.EventArgs) Handles Button161.Click
        txtLookup.Text += "3"
    End Sub

    Private Sub Button160_Click(sender As System.Object, e As System.EventArgs) Handles Button160.Click
        txtLookup.Text += "2"
    End Sub

    Private Sub Button159_Click(sender As System.Object, e As System.EventArgs) Handles Button159.Click
        txtLookup.Text += "1"
    End Sub
#End Region
#End Region
#Region "NAV BUTTONS"
    ''' <summary>
    ''' Starts a new bar tab from btnBarTab. When numguests_bar is "Y", the guests dialog must
    ''' return OK, and cancelling leaves all order state unchanged.
    ''' </summary>
    Private Sub Button144_Click_1(sender As Object, e As System.EventArgs) Handles btnBarTab.Click
        editOrder = False
        If Query.GetSetting("numguests_bar", "settings_pos", False, "") = "Y" Then
            Using guests As New frmGuests()
                guests.formMain = Me
                If guests.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        End If
        pnlTakeoutPending.Visible = False
        pnlDriveThruPending.Visible = False
        pnlDrivePending.Visible = False
        pnlDrivePending.Visible = False
        pnlDelivery.Visible = False
        pnlOrder.Visible = True
        btnCurrentOrder.Visible = False
        pnlCart.Visible = True
        pnlCartReset()
        ' This local Order creates the new order id, while uniqueID comes from the form's own
        ' Order field through Me.Order.
        Dim Order As New Orders(myConnString)
        orderID = Order.CreateOrderID(My.Settings.terminal)
        uniqueID = Me.Order.GetUniqueID(My.Settings.terminal)
        customerID = 1
        ' A bar tab is method "B" with customer 1 and ticket 1. tabID stays 0 until the
        ' orders_tabs row below is inserted.
        method = "B"
        addressID = 0
        ticketID = 1
        btnTIcket.Text = 1
        btnTicketShow.Text = "Ticket #" & ticketID
        tabID = 0
        catNum = 1
        StartNewOrder()
        pnlOrderType.Visible = False
        btnSaveOrder.Visible = False
        btnCheckout.Visible = True
        btnSaveOrder.Visible = True
        pnlOptions.Visible = False
        ' Scheduling is disabled and greyed for bar tabs.
        With btnSchedule
            .Tag = "btnColorLightGray"
            .Enabled = False
            frmLogin.applyButtonTheme(btnSchedule)
        End With
        ' Closes ('X') this terminal's unsaved tabs whose order has no pending_order rows. It runs
        ' before the insert, so the new tab cannot be caught by it.
        SQL = "UPDATE orders_tabs SET status = 'X' WHERE terminal = '" & My.Settings.terminal & "' AND saved = 'N' AND order_id NOT IN (SELECT id FROM pending_order)"
        Query.NonQuery(SQL)
        ' Reads the employee's first and last names, decrypted in the query, to label the tab
        ' "Started By" followed by the name.
        SQL = "SELECT CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)), CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & userID & ""
        Dim tabName As String = "Started By " & Query.SelectString(SQL, 0) & " " & Query.SelectString(SQL, 1)
        ' Inserts the open tab with total 0, customer_id 0, the current numGuests, the user and
        ' terminal. The date is written as a 14-digit number in yyyyMMddHHmmss form.
        SQL = "INSERT INTO orders_tabs (order_id, status, total, customer_fname, customer_lname, customer_id, troutID, numGuests, employee_id, date, terminal) VALUES ('" & orderID & "','O',0,'" & tabName.Replace("'", "''") & "','','0','0','" & numGuests & "'," & userID & "," & Format(Now, "yyyyMMddHHmmss") & ",'" & My.Settings.terminal & "')"
        Query.NonQuery(SQL)
        ' Reads back the tab_id the database gave the new row, keyed by the order id.
        SQL = "SELECT tab_id FROM orders_tabs WHERE order_id = " & orderID
        tabID = Query.SelectInteger(SQL, 0)
        ShowItems(dgvCart, orderID, False, False)
    End Sub
#End Region
    ''' <summary>
    ''' Runs both when pnlOrder is shown and when it is hidden. For methods "L" and "B" with
    ''' kitchen_selection "A", the current order is sent to the kitchen each time.
    ''' </summary>
    Private Sub pnlOrder_VisibleChanged(sender As System.Object, e As System.EventArgs) Handles pnlOrder.VisibleChanged
        If method = "L" Or method = "B" Then
            If My.Settings.kitchen_selection = "A" Then
                SendKitchen(orderID, "")
            End If
        End If
    End Sub
End Class
