Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing.Printing
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Delivery"
    ''' <summary>
    ''' Rewrites each delivery grid cell for display, one column name at a time. The Order ID,
    ''' Customer Name, Address and Employee cells start out holding raw IDs, and the code turns
    ''' those IDs into readable text with database lookups.
    ''' </summary>
    Private Sub dgvDelivery_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvDelivery.CellFormatting
        If dgvDelivery.Columns(e.ColumnIndex).Name = "Order ID" Then
            e.Value = Order.DisplayOrderID(e.Value)
        ElseIf dgvDelivery.Columns(e.ColumnIndex).Name = "Ready Date / Time" Then
            ' The ready time is a fixed-width yyyyMMddHHmmss value, so comparing it as text orders
            ' it the same way as comparing the times.
            Dim nowFormat As String = Format(Now(), "yyyyMMddHHmmss")
            Dim twoHourFormat As String = Format(Now.AddHours(1), "yyyyMMddHHmmss")
            ' Orders past their ready time turn red, and orders more than one hour away turn blue.
            ' Rows in between keep their current colors.
            If e.Value < nowFormat Then
                dgvDelivery.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Red
                dgvDelivery.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Color.Red
            ElseIf e.Value > twoHourFormat Then
                dgvDelivery.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Blue
                dgvDelivery.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Color.Blue
            End If
            ' Rearranges the characters as MM/dd/yyyy HH:mm and drops the seconds. For example, a
            ' value ending in 143005 shows as 14:30.
            e.Value = Mid(e.Value, 5, 2) & "/" & Mid(e.Value, 7, 2) & "/" & Mid(e.Value, 1, 4) & " " & Mid(e.Value, 9, 2) & ":" & Mid(e.Value, 11, 2)
        ElseIf dgvDelivery.Columns(e.ColumnIndex).Name = "Total" Then
            ' The total sums the grand total of every ticket on the order, because the ticket
            ' query has no paid filter. This runs each time the cell is formatted, so every
            ' repaint queries the database again.
            SQL = "SELECT ticket FROM orders_tickets WHERE order_id = @order_id"

            Dim total As Decimal
            Try
                myConn = New SqlConnection(myConnString)

                myConn.Open()
                myCommand = New SqlCommand(SQL, myConn)
                myCommand.Parameters.AddWithValue("@order_id", dgvDelivery.Rows(e.RowIndex).Cells(1).Value)
                myReader = myCommand.ExecuteReader
                While myReader.Read

                    ' LoadCart fills the shared cartItems and cartOptions. GetGrandTotal then
                    ' reads them for the ticket number in reader column 0.
                    Cart.LoadCart(cartItems, cartOptions, dgvDelivery.Rows(e.RowIndex).Cells(1).Value)
                    total += Cart.GetGrandTotal(dgvDelivery.Rows(e.RowIndex).Cells(1).Value, cartItems, cartOptions, myReader.GetValue(0))

                End While
                myReader.Close()
                myCommand.Dispose()
                myConn.Close()
                myConn.Dispose()
            Catch ex As Exception
                AppEventLog(ex, SQL)
                myConn.Dispose()
                ' On failure the cell is left blank. FormattingApplied tells the grid the value is
                ' final, and Return skips the currency formatting.
                e.Value = String.Empty
                e.FormattingApplied = True
                Return
            End Try
            ' The "c" format uses the current culture's currency symbol and decimals.
            e.Value = Format(total, "c")

        ElseIf dgvDelivery.Columns(e.ColumnIndex).Name = "Customer Name" Then
            ' The cell holds a customer_id. SQL Server's DECRYPTBYPASSPHRASE decrypts the first
            ' and last names, which are joined with a space; under the default settings a NULL
            ' part makes the whole result NULL.
            SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id = " & dgvDelivery.Rows(e.RowIndex).Cells("Customer Name").Value
            e.Value = Query.SelectString(SQL, 0)

        ElseIf dgvDelivery.Columns(e.ColumnIndex).Name = "Employee" Then
            SQL = "SELECT TOP 1 user_id FROM pending_order WHERE id = " & dgvDelivery.Rows(e.RowIndex).Cells(1).Value
            ' The user_id query still in SQL runs inside this line before SQL is overwritten with
            ' the name lookup. TOP 1 has no ORDER BY, so which pending row supplies the user is
            ' not fixed.
            SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & Query.SelectInteger(SQL, 0)
            e.Value = Query.SelectString(SQL, 0)
        ElseIf dgvDelivery.Columns(e.ColumnIndex).Name = "Address" Then
            SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)) FROM customers_addresses WHERE address_id = " & dgvDelivery.Rows(e.RowIndex).Cells("Address").Value
            e.Value = Query.SelectString(SQL, 0)
        End If
    End Sub
#End Region

#Region "Out for Delivery"

    ''' <summary>
    ''' Works like the delivery grid formatter, but the order ID is in column 0 here and the grid
    ''' adds a driver column and a time-out column.
    ''' </summary>
    Private Sub dgvOut_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvOut.CellFormatting
        If dgvOut.Columns(e.ColumnIndex).Name = "Order ID" Then
            e.Value = Order.DisplayOrderID(e.Value)
        ElseIf dgvOut.Columns(e.ColumnIndex).Name = "Total" Then
            SQL = "SELECT ticket FROM orders_tickets WHERE order_id = @order_id"
            Dim total As Decimal
            Try
                myConn = New SqlConnection(myConnString)

                myConn.Open()
                myCommand = New SqlCommand(SQL, myConn)
                myCommand.Parameters.AddWithValue("@order_id", dgvOut.Rows(e.RowIndex).Cells(0).Value)
                myReader = myCommand.ExecuteReader
                While myReader.Read

                    Cart.LoadCart(cartItems, cartOptions, dgvOut.Rows(e.RowIndex).Cells(0).Value)
                    total += Cart.GetGrandTotal(dgvOut.Rows(e.RowIndex).Cells(0).Value, cartItems, cartOptions, myReader.GetValue(0))

                End While
                myReader.Close()
                myCommand.Dispose()
                myConn.Close()
                myConn.Dispose()
            Catch ex As Exception
                AppEventLog(ex, SQL)
                myConn.Dispose()
                e.Value = String.Empty
                e.FormattingApplied = True
                Return
            End Try
            e.Value = Format(total, "c")
        ElseIf dgvOut.Columns(e.ColumnIndex).Name = "Time Out" Then
            ' Time Out holds seconds since 1970 UTC. It is marked UTC, converted to local time and
            ' shown on a 12-hour clock. For example, 3600 is 01:00:00 AM UTC, shown in the
            ' terminal's local time.
            Dim start As DateTime = DateTime.Parse("1/1/1970")
            e.Value = Format(DateTime.SpecifyKind(start.AddSeconds(e.Value), DateTimeKind.Utc).ToLocalTime(), "hh:mm:ss tt")
        ElseIf dgvOut.Columns(e.ColumnIndex).Name = "Driver Name" Then
            ' The Driver Name cell holds the driver's employee_id until this lookup replaces it.
            SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = '" & e.Value & "'"
            e.Value = Query.SelectString(SQL, 0)
        ElseIf dgvOut.Columns(e.ColumnIndex).Name = "Customer Name" Then
            SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id = " & dgvOut.Rows(e.RowIndex).Cells("Customer Name").Value
            e.Value = Query.SelectString(SQL, 0)
        ElseIf dgvOut.Columns(e.ColumnIndex).Name = "Address" Then
            SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)) FROM customers_addresses WHERE address_id = " & dgvOut.Rows(e.RowIndex).Cells("Address").Value
            e.Value = Query.SelectString(SQL, 0)
        End If
    End Sub


    Private Sub dgvDelivery_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDelivery.CellContentClick

    End Sub

    ''' <summary>
    ''' Shows the Failed and Complete buttons and stores the clicked row index in their Tags.
    ''' btnFailed_Click below reads the selected row, not this Tag.
    ''' </summary>
    Private Sub dgvOut_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOut.CellContentClick
        Dim index As Integer = e.RowIndex
        btnFailed.Visible = True
        btnComplete.Visible = True

        btnFailed.Tag = index
        btnComplete.Tag = index

    End Sub
    ''' <summary>
    ''' The user must answer Yes, and must also pass the delivery_fail password when
    ''' override_delivery_fail is "Y". Only then does anything change. A new invoice is created for
    ''' the order, the cancellation is recorded with status 'F', and the order's rows in every table
    ''' are marked 'F' before the out-for-delivery grid refreshes.
    ''' </summary>
    Private Sub btnFailed_Click(sender As Object, e As System.EventArgs) Handles btnFailed.Click
        Dim message As New frmConfirm("Are you sure you want to mark this order as failed?", False, "", "")

        Try
            If message.ShowDialog <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        Finally
            message.Dispose()
        End Try
        If Query.GetSetting("override_delivery_fail", "settings_pos", False, "") = "Y" Then
            Dim password As New frmPassword("Cancel Delivery Order", 0, "Main", "delivery_fail", True, "")
            password.formLogin = formLogin
            password.formMain = Me
            Try
                If password.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            Finally
                password.Dispose()
            End Try
        End If

        ' The invoice ID is taken before any table changes.
        Dim invoiceID As Integer = Order.CreateInvoiceID(My.Settings.terminal)
        SQL = "SELECT customer_id, method FROM orders_pending WHERE id = " & dgvOut.SelectedRows(0).Cells(0).Value
        ' Column 0 of the query supplies the customer_id and column 1 the method. Each
        ' SelectInteger or SelectString call runs the query again.
        Order.CreateOrder(dgvOut.SelectedRows(0).Cells(0).Value, invoiceID, userID, Query.SelectInteger(SQL, 0), 0, 0, 0, 0, 0, 0, Query.SelectString(SQL, 1), My.Settings.terminal, 0, ticketID, addressID, 0, 0, 0, "", 0, 0, 0, 0, "")
        ' This 'X' status is overwritten by the 'F' update on the same invoice a few lines below.
        SQL = "UPDATE orders SET status = 'X' WHERE invoice_id = " & invoiceID
        Query.NonQuery(SQL)
        ' The date goes in unquoted as a yyyyMMddHHmmss number, together with the current
        ' managerID.
        SQL = "INSERT INTO orders_cancelled (order_id, manager_id, date, status) VALUES (" & dgvOut.SelectedRows(0).Cells(0).Value & "," & managerID & "," & Format(Now(), "yyyyMMddHHmmss") & ",'F')"
        Query.NonQuery(SQL)

        SQL = "UPDATE orders_pending SET status = 'F' WHERE id = '" & dgvOut.SelectedRows(0).Cells(0).Value & "'"
        Query.NonQuery(SQL)

        SQL = "UPDATE orders SET status = 'F' WHERE invoice_id = '" & invoiceID & "'"
        Query.NonQuery(SQL)

        SQL = "UPDATE pending_order SET status = 'F' WHERE id = '" & dgvOut.SelectedRows(0).Cells(0).Value & "'"
        Query.NonQuery(SQL)

        SQL = "UPDATE pending_options SET status = 'F' WHERE id = '" & dgvOut.SelectedRows(0).Cells(0).Value & "'"
        Query.NonQuery(SQL)
        PopulateDeliveryOut()
    End Sub

#End Region

#Region "Shift"

    ''' <summary>
    ''' With dual_till on, frmTill_NoSale does all the work. Otherwise the privilege asked for
    ''' depends on whether the user has a till on this terminal: no_sale_assigned if so, no_sale if
    ''' not. Either way the password is asked only when override_no_sale is "Y".
    ''' </summary>
    Private Sub NoSale_Click(sender As Object, e As EventArgs) Handles btnNoSale.Click
        If My.Settings.dual_till = True Then
            Dim noSale As New frmTill_NoSale
            noSale.formMain = Me
            Try
                noSale.ShowDialog()
            Finally
                noSale.Dispose()
            End Try
        Else
            tillID = Till.GetTillUser(userID, My.Settings.terminal)
            If tillID <> 0 Then
                If Query.GetSetting("override_no_sale", "settings_pos", False, "") = "Y" Then
                    Dim password As New frmPassword("Enter your manager password.", 0, "Main", "no_sale_assigned", True, "")
                    password.formLogin = formLogin
                    password.formMain = Me
                    Try
                        If password.ShowDialog <> Windows.Forms.DialogResult.OK Then
                            Exit Sub
                        End If
                    Finally
                        password.Dispose()
                    End Try
                End If
            Else
                If Query.GetSetting("override_no_sale", "settings_pos", False, "") = "Y" Then
                    Dim password As New frmPassword("Enter your manager password.", 0, "Main", "no_sale", True, "")
                    password.formLogin = formLogin
                    password.formMain = Me
                    Try
                        If password.ShowDialog <> Windows.Forms.DialogResult.OK Then
                            Exit Sub
                        End If
                    Finally
                        password.Dispose()
                    End Try
                End If
            End If
            Dim nowTime As String = Format(Now, "yyyyMMddHHmmss")

            ' Writes a printer_receipts row of type 'D' for the printer named in the drawer1
            ' setting, stamped with the current time and this terminal.
            SQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) VALUES ('" & nowTime & "','" & My.Settings.drawer1 & "','D','" & My.Settings.terminal & "')"
            Query.NonQuery(SQL)

            ' tillID is overwritten here with the most recently opened till on this terminal,
            ' whichever user the till found above belonged to.
            SQL = "SELECT TOP 1 till_id FROM tills_register WHERE terminal = '" & My.Settings.terminal & "' ORDER BY open_date DESC "
            tillID = Query.SelectInteger(SQL, 0)
            Till.AddTill(tillID, My.Settings.terminal, managerID, 0, 0, 0, 0, 0, 0, -5, 0, 0)
        End If
    End Sub

#End Region
End Class
