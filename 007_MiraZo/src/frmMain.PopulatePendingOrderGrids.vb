' Fills the main form's pending-order grids (takeout, delivery waiting, delivery out,
' drive-through and dine-in) from orders_pending, and turns the raw cell values into display text
' as each cell is drawn. The takeout and delivery click handlers first check the till and bank
' settings, then switch the visible panels, reset the ticket to 1 and call the matching Populate
' method. Each Populate method hides its action buttons, binds a fresh query result and selects or
' clears the first row, and the grid's SelectionChanged handler shows the buttons again. The
' CellFormatting handlers replace ids and compact yyyyMMddHHmmss strings with names, totals and
' dates, often by running further queries. Every handler shares the form-level SQL, myConn,
' myCommand, myReader, cartItems and cartOptions fields.
Imports System.Data.SqlClient
Imports MELRATRA

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refuses takeout when the till check fails. On a terminal with a till, a user who is not
    ''' assigned to it (GetTillUser returns 0) may go on only if bank_takeout is "Y". On a terminal
    ''' without a till, bank_takeout must be "Y". Any other setting value, including an empty one,
    ''' blocks the order type.
    ''' </summary>
    Private Sub PendingTakeout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPendTakeout.Click

        If My.Settings.has_till Then
            If Till.GetTillUser(userID, My.Settings.terminal) = 0 Then
                If Not Query.GetSetting("bank_takeout", "settings_pos") = "Y" Then
                    Using frmDiag As New frmDialog("You are not assigned to this till and personal banks are not allowed on this order type.")
                        frmDiag.ShowDialog()
                    End Using
                    Exit Sub
                End If
            End If
        Else
            If Not Query.GetSetting("bank_takeout", "settings_pos") = "Y" Then
                Using frmDiag As New frmDialog("Till not configured on this terminal and personal banks are not allowed on this order type.")
                    frmDiag.ShowDialog()
                End Using
                Exit Sub
            End If
        End If


        ' Hides order entry, the cart and the other pending panels so that only the takeout list
        ' and the current-order button stay visible.
        tabID = 0
        pnlOrderType.Visible = False
        pnlPendingOrders.Visible = False
        pnlOrder.Visible = False
        btnSaveOrder.Visible = False
        btnSendForHere.Visible = False
        btnSendDT.Visible = False
        btnSendKit.Visible = False
        btnCurrentOrder.Visible = True
        pnlCart.Visible = False
        pnlDelivery.Visible = False
        pnlTakeoutPending.Visible = True
        pnlDrivePending.Visible = False

        ' Starts again from ticket 1, and both ticket buttons show that number.
        ticketID = 1
        btnTIcket.Text = 1
        btnTicketShow.Text = "Ticket #" & ticketID

        PopulateTakeout()
    End Sub

    ''' <summary>
    ''' The action buttons start hidden. Selecting row 0 raises SelectionChanged, which shows them
    ''' again. When the query returns no rows, Rows(0) throws, the empty Catch swallows it and the
    ''' buttons stay hidden.
    ''' </summary>
    Public Sub PopulateTakeout()

        btnPayOut.Visible = False
        btnCancel.Visible = False
        btnEditTakeout.Visible = False


        Dim dtTakeout As New DataTable

        With dgvTakeout.RowTemplate
            .Height = 40
        End With

        ' customer_id is selected twice, as Customer and as Phone, so CellFormatting can turn one
        ' copy into a name and the other into a phone number. The null columns are also filled in
        ' during formatting. Because ready_date is a fixed-width yyyyMMddHHmmss string, sorting it
        ' as text also sorts it by time.
        SQL = "SELECT id AS 'Order ID', terminal AS 'Terminal', customer_id AS 'Customer'," & _
              " customer_id AS 'Phone', null AS 'Total Due', null AS 'Employee'," & _
              " ready_date AS 'Ready Date / Time' FROM orders_pending WHERE method = 'T' AND picked_up = 'N' AND (status = 'P' OR status = 'C') ORDER BY ready_date"

        dtTakeout = Query.SelectAll(SQL)
        dgvTakeout.DataSource = dtTakeout
        Try
            dgvTakeout.Rows(0).Selected = True
        Catch

        End Try

        dgvTakeout.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 14, FontStyle.Bold)

    End Sub

    Private Sub btnPendDelivery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPendDelivery.Click

        ' As for takeout: a terminal with a till opens delivery only for its assigned user, unless
        ' bank_delivery allows a personal bank.
        If My.Settings.has_till Then
            ' VB's And does not short-circuit, so the bank setting is read even when the user is
            ' assigned to the till.
            If Till.GetTillUser(userID, My.Settings.terminal) = 0 And Not Query.GetSetting("bank_delivery", "settings_pos") = "Y" Then
                Using frmDiag As New frmDialog("You are not assigned to this till and personal banks are not allowed on this order type.")
                    frmDiag.ShowDialog()
                End Using
                Exit Sub
            End If
        ElseIf Not Query.GetSetting("bank_delivery", "settings_pos") = "Y" Then
            Using frmDiag As New frmDialog("Till not configured on this terminal and personal banks are not allowed on this order type.")
                frmDiag.ShowDialog()
            End Using
            Exit Sub
        End If

        ' Same panel switch as takeout, except that the delivery panel opens on its pending list
        ' and the out-for-delivery list is hidden.
        tabID = 0
        pnlOrderType.Visible = False
        pnlPendingOrders.Visible = False
        pnlOrder.Visible = False
        btnSaveOrder.Visible = False
        btnSendForHere.Visible = False
        btnSendDT.Visible = False
        btnSendKit.Visible = False
        btnCurrentOrder.Visible = True
        pnlCart.Visible = False
        pnlTakeoutPending.Visible = False
        pnlDrivePending.Visible = False
        pnlDelivery.Visible = True
        pnlDeliveryOut.Visible = False
        pnlDeliveryPending.Visible = True

        ticketID = 1
        btnTIcket.Text = 1
        btnTicketShow.Text = "Ticket #" & ticketID

        PopulateDelivery()
    End Sub

    ''' <summary>
    ''' Delivery orders waiting for a driver. Column 0 marks the rows chosen for the next driver;
    ''' Customer Name and Address carry ids that CellFormatting turns into text.
    ''' </summary>
    Public Sub PopulateDelivery()

        ' The grid's selection is cleared after binding, so these buttons stay hidden until the
        ' user picks a row.
        btnDriverOut.Visible = False
        btnCancelDelivery.Visible = False
        btnDeliveryOrderDetails.Visible = False

        With dgvDelivery.RowTemplate
            .Height = 40
        End With

        ' Select is the constant 0 on every row, so no row starts marked. Only delivery orders
        ' ('V') still in status 'P' are listed.
        SQL = "SELECT 0 AS 'Select', id AS 'Order ID', customer_id AS 'Customer Name', address_id AS 'Address'," & _
              " null AS 'Total', null AS 'Employee', ready_date AS 'Ready Date / Time'" & _
              " FROM orders_pending WHERE method = 'V' AND status = 'P' ORDER BY ready_date"

        dgvDelivery.DataSource = Query.SelectAll(SQL)
        dgvDelivery.ClearSelection()
        dgvDelivery.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 14, FontStyle.Bold)

    End Sub

    ''' <summary>
    ''' Delivery orders out with a driver: the driver and the time out come from orders_delivery.
    ''' </summary>
    Public Sub PopulateDeliveryOut()

        ' Lists delivery orders in status 'D'. Both subqueries read the newest orders_delivery row
        ' for the order, so an order sent out more than once shows its latest driver and time out.
        ' An order with no delivery rows shows null in both columns.
        btnFailed.Visible = False
        btnComplete.Visible = False

        With dgvOut.RowTemplate
            .Height = 40
        End With

        SQL = "SELECT id AS 'Order ID', customer_id AS 'Customer Name', address_id AS 'Address', null AS 'Total'," & _
              " (SELECT TOP 1 driver_id FROM orders_delivery WHERE invoice_id = orders_pending.id ORDER BY timestamp DESC) AS 'Driver Name'," & _
              " (SELECT TOP 1 timestamp FROM orders_delivery WHERE invoice_id = orders_pending.id ORDER BY timestamp DESC) AS 'Time Out'" & _
              " FROM orders_pending WHERE method = 'V' AND status = 'D' ORDER BY ready_date"

        dgvOut.DataSource = Query.SelectAll(SQL)
        dgvOut.ClearSelection()
        dgvOut.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 14, FontStyle.Bold)

    End Sub

    ''' <summary>
    ''' Drive-through orders ('U') in status 'P'. The empty-result handling is the same as in
    ''' PopulateTakeout.
    ''' </summary>
    Public Sub PopulateDrive()

        btnDrivePayout.Visible = False
        btnDriveCancel.Visible = False
        btnDriveEdit.Visible = False

        Dim dtDrive As New DataTable

        With dgvDrive.RowTemplate
            .Height = 40
        End With

        SQL = "SELECT id AS 'Order ID', terminal AS 'Terminal', null AS 'Number of Tickets', customer_id AS 'Customer'," & _
              " null AS 'Total Due', null AS 'Employee', ready_date AS 'Ready Date / Time'" & _
              " FROM orders_pending WHERE method = 'U' AND status = 'P' ORDER BY ready_date"

        dtDrive = Query.SelectAll(SQL)
        dgvDrive.DataSource = dtDrive
        Try
            dgvDrive.Rows(0).Selected = True
        Catch

        End Try

        dgvDrive.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 14, FontStyle.Bold)

    End Sub

    ''' <summary>
    ''' Dine-in orders ('D') in status 'P'. This grid has no customer columns, and a failed row
    ''' selection on an empty result is swallowed.
    ''' </summary>
    Public Sub PopulateDineIn()

        btnCheckDine.Visible = False
        btnCancelDine.Visible = False
        btnEditDine.Visible = False

        Dim dtDineIn As New DataTable

        With dgvDineIn.RowTemplate
            .Height = 40
        End With

        SQL = "SELECT id AS 'Order ID', terminal AS 'Terminal', null AS 'Number of Tickets'," & _
              " null AS 'Total Due', null AS 'Employee', ready_date AS 'Ready Date / Time'" & _
              " FROM orders_pending WHERE status = 'P' AND method = 'D' ORDER BY ready_date"

        dtDineIn = Query.SelectAll(SQL)
        dgvDineIn.DataSource = dtDineIn
        Try
            dgvDineIn.Rows(0).Selected = True
        Catch

        End Try

        dgvDineIn.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 14, FontStyle.Bold)

    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDineIn.CellClick

    End Sub

    ''' <summary>
    ''' Any selection change, including one that leaves no row selected, shows all three dine-in
    ''' buttons.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvDineIn.SelectionChanged

        btnEditDine.Visible = True
        btnCancelDine.Visible = True
        btnCheckDine.Visible = True

    End Sub

    ''' <summary>
    ''' Runs for every cell each time it is drawn, so the queries below repeat on scrolling and
    ''' repainting.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvDineIn.CellFormatting


        ' This is a separate If, so an Order ID cell is still tested against the column chain
        ' below.
        If dgvDineIn.Columns(e.ColumnIndex).Name = "Order ID" Then
            e.Value = Order.DisplayOrderID(e.Value)
        End If

        If dgvDineIn.Columns(e.ColumnIndex).Name = "Ready Date / Time" Then

            ' Both bounds use the same fixed-width digit format as ready_date, so comparing the
            ' strings compares the times. At 14:00, an order ready at 13:30 turns red, one ready
            ' at 15:30 turns blue, and one ready at 14:45 keeps its existing colour.
            Dim nowString = Format(Now, "yyyyMMddHHmmss")
            Dim rushString = Format(Now.AddHours(1), "yyyyMMddHHmmss")

            If e.Value < nowString Then
                ' Setting the row's DefaultCellStyle colours the whole row, including when it is
                ' selected.
                dgvDineIn.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Red
                dgvDineIn.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Color.Red
            ElseIf e.Value > rushString Then
                dgvDineIn.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Blue
                dgvDineIn.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Color.Blue
            End If

            ' Mid is 1-based. Characters 1-4 are the year, 5-6 the month, 7-8 the day, 9-10 the
            ' hour and 11-12 the minutes. The result reads MM/dd/yyyy HH:mm, and the seconds are
            ' dropped.
            e.Value = Mid(e.Value, 5, 2) & "/" & Mid(e.Value, 7, 2) & "/" & Mid(e.Value, 1, 4) & " " & Mid(e.Value, 9, 2) & ":" & Mid(e.Value, 11, 2)

        ElseIf dgvDineIn.Columns(e.ColumnIndex).Name = "Number of Tickets" Then

            ' UpdateTickets runs before the count. Grouping by ticket gives one row per distinct
            ' ticket, so NumRows returns the number of tickets.
            Cart.UpdateTickets(dgvDineIn.Rows(e.RowIndex).Cells(0).Value)
            SQL = "SELECT null FROM pending_order WHERE id = " & dgvDineIn.Rows(e.RowIndex).Cells(0).Value & " GROUP BY ticket"
            e.Value = Query.NumRows(SQL)

        ElseIf dgvDineIn.Columns(e.ColumnIndex).Name = "Employee" Then

            ' The first query's result, the user_id of one pending_order row, is spliced into the
            ' second query. The second query returns the decrypted first and last names joined by
            ' a space.
            SQL = "SELECT TOP 1 user_id FROM pending_order WHERE id = " & dgvDineIn.Rows(e.RowIndex).Cells(0).Value
            SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & Query.SelectInteger(SQL)
            e.Value = Query.SelectString(SQL)

        ElseIf dgvDineIn.Columns(e.ColumnIndex).Name = "Total Due" Then

            'get each ticket, run through appropriate calculation functions, add to total

            Dim amountDue As Decimal

            ' For each ticket of the order, the cart is reloaded and that ticket's grand total is
            ' added to amountDue. If an error occurs, it is logged together with the SQL, and the
            ' cell shows the sum reached so far.
            SQL = "SELECT ticket FROM orders_tickets WHERE order_id = @order_id"

            Try
                myConn = New SqlConnection(myConnString)
                myConn.Open()
                myCommand = New SqlCommand(SQL, myConn)
                myCommand.Parameters.AddWithValue("@order_id", dgvDineIn.Rows(e.RowIndex).Cells(0).Value)
                myReader = myCommand.ExecuteReader
                While myReader.Read
                    Cart.LoadCart(cartItems, cartOptions, dgvDineIn.Rows(e.RowIndex).Cells(0).Value)
                    amountDue += Cart.GetGrandTotal(dgvDineIn.Rows(e.RowIndex).Cells(0).Value, cartItems, cartOptions, myReader.GetValue(0))
                End While
                myReader.Close()
                myCommand.Dispose()
                myConn.Close()
                myConn.Dispose()

            Catch ex As Exception
                AppEventLog(ex, SQL)
                myConn.Dispose()
            End Try


            ' amountDue starts at 0 as a Decimal, so an order with no tickets shows a zero
            ' currency amount in the current culture's format.
            e.Value = Format(amountDue, "c")

        End If


    End Sub

    ''' <summary>
    ''' Follows the dine-in formatter for the shared columns, and also turns the Customer and Phone
    ''' ids into a name and a phone number.
    ''' </summary>
    Private Sub dgvTakeout_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvTakeout.CellFormatting
        If dgvTakeout.Columns(e.ColumnIndex).Name = "Order ID" Then
            e.Value = Order.DisplayOrderID(e.Value)
        End If

        If dgvTakeout.Columns(e.ColumnIndex).Name = "Ready Date / Time" Then
            Dim nowString = Format(Now, "yyyyMMddHHmmss")
            Dim rushString = Format(Now.AddHours(1), "yyyyMMddHHmmss")

            If e.Value < nowString Then
                dgvTakeout.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Red
                dgvTakeout.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Color.Red
            ElseIf e.Value > rushString Then
                dgvTakeout.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Blue
                dgvTakeout.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Color.Blue
            End If

            e.Value = Mid(e.Value, 5, 2) & "/" & Mid(e.Value, 7, 2) & "/" & Mid(e.Value, 1, 4) & " " & Mid(e.Value, 9, 2) & ":" & Mid(e.Value, 11, 2)

        ElseIf dgvTakeout.Columns(e.ColumnIndex).Name = "Number of Tickets" Then

            Cart.UpdateTickets(dgvTakeout.Rows(e.RowIndex).Cells(0).Value)
            SQL = "SELECT null FROM pending_order WHERE id = " & dgvTakeout.Rows(e.RowIndex).Cells(0).Value & " GROUP BY ticket"
            e.Value = Query.NumRows(SQL)

        ElseIf dgvTakeout.Columns(e.ColumnIndex).Name = "Total Due" Then

            ' Same ticket-by-ticket total as dine-in, using the same shared connection, command
            ' and reader fields.
            SQL = "SELECT ticket FROM orders_tickets WHERE order_id = @order_id"

            Dim amountDue As Decimal

            Try
                myConn = New SqlConnection(myConnString)
                myConn.Open()
                myCommand = New SqlCommand(SQL, myConn)
                myCommand.Parameters.AddWithValue("@order_id", dgvTakeout.Rows(e.RowIndex).Cells(0).Value)
                myReader = myCommand.ExecuteReader
                While myReader.Read
                    Cart.LoadCart(cartItems, cartOptions, dgvTakeout.Rows(e.RowIndex).Cells(0).Value)
                    amountDue += Cart.GetGrandTotal(dgvTakeout.Rows(e.RowIndex).Cells(0).Value, cartItems, cartOptions, myReader.GetValue(0))
                End While
                myReader.Close()
                myCommand.Dispose()
                myConn.Close()
                myConn.Dispose()

            Catch ex As Exception
                AppEventLog(ex, SQL)
                myConn.Dispose()
            End Try

            e.Value = Format(amountDue, "c")

        ElseIf dgvTakeout.Columns(e.ColumnIndex).Name = "Employee" Then

            SQL = "SELECT TOP 1 user_id FROM pending_order WHERE id = " & dgvTakeout.Rows(e.RowIndex).Cells(0).Value
            SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & Query.SelectInteger(SQL)
            e.Value = Query.SelectString(SQL)

        ElseIf dgvTakeout.Columns(e.ColumnIndex).Name = "Customer" Then

            ' Reads the customer id from the bound cell and returns the decrypted first and last
            ' names joined by a space.
            SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id = " & dgvTakeout.Rows(e.RowIndex).Cells("Customer").Value
            e.Value = Query.SelectString(SQL)

        ElseIf dgvTakeout.Columns(e.ColumnIndex).Name = "Phone" Then

            ' Builds a Customer from the connection string and the id in the Phone cell, and shows
            ' that object's phone value.
            Dim PhoneCust As New Customer(myConnString, dgvTakeout.Rows(e.RowIndex).Cells("Phone").Value)
            e.Value = PhoneCust.phone

        End If
    End Sub

    ''' <summary>
    ''' Shows the three takeout buttons, then hides Cancel again if the orders table has a row in
    ''' status 'C' for the selected order. When no row is selected, SelectedRows(0) throws, the
    ''' Catch swallows it, and Cancel stays visible.
    ''' </summary>
    Private Sub dgvTakeout_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvTakeout.SelectionChanged
        btnPayOut.Visible = True
        btnCancel.Visible = True
        btnEditTakeout.Visible = True

        Try
            SQL = "SELECT null FROM orders WHERE status = 'C' AND order_id = " & dgvTakeout.SelectedRows(0).Cells(0).Value
            If Query.NumRows(SQL) > 0 Then btnCancel.Visible = False

        Catch

        End Try

    End Sub


End Class
