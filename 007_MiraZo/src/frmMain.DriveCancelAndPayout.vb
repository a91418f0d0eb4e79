' Runs the drive-thru and takeout pending-order lists on the main form: it cancels a selected
' order, opens an order's tickets for payment, and formats the drive-thru grid's cells for
' display. The cancel and pay-out handlers each serve two buttons and pick dgvTakeout or dgvDrive
' from the sender. They share form-level state with the rest of frmMain, such as SQL, orderID,
' method, the ticket numbers and the connection, command and reader fields. A cancel first records
' a new order marked 'X' and flags the pending rows, then builds one cancel receipt per station
' and sends the set to the kitchen printers chosen by the order's method.
Imports MELRATRA
Imports System.Data.SqlClient
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Steps run in a fixed order: confirmation, the optional approval prompt, the database writes,
    ''' receipt building, kitchen printing, and finally a refresh of the list the click came from.
    ''' Each step reads the order ID from cell 0 of the first selected row of the chosen grid.
    ''' </summary>
    Private Sub btnDriveCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDriveCancel.Click, btnCancel.Click
        ' The takeout list's cancel button works the same way on its own list.
        Dim grid As DataGridView = If(sender Is btnCancel, dgvTakeout, dgvDrive)
        'Prompt the user if they're sure
        Using frmConfirm As New frmConfirm("Are you sure you want to cancel this order?", False, "", "")
            ' Closing the dialog or answering anything but Yes stops here, before any database
            ' write or printing.
            If frmConfirm.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        ' The approval prompt appears only when this setting (the takeout one for the takeout
        ' list) is exactly "Y". Otherwise the cancel goes ahead after the confirmation alone.
        If Query.GetSetting(If(sender Is btnCancel, "override_takeout_cancel", "override_drive_cancel"), "settings_pos", False, "") = "Y" Then
            ' The key string passed ("takeout_cancel" or "drive_cancel") follows the list the
            ' button belongs to, so each list's cancel can be approved separately.
            Using frm As New frmPassword("Cancel Order", 0, "Main", If(sender Is btnCancel, "takeout_cancel", "drive_cancel"), True, "")
                frm.formLogin = formLogin
                frm.formMain = Me
                If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        End If

        'Cancel the entire order
        Dim invoiceID, printerID, stationID As Integer
        ' Ten slots, indices 0 to 9, one per station. The loop below fills indices 0 to
        ' numPrinters - 1, so it fits up to ten printers.
        Dim receipts(9) As String
        ' The ten kitchen destinations, e1 to e5 and printer6 to printer10, are assigned only by
        ' the method Select Case below. A method letter that matches no case leaves all ten as
        ' Nothing.
        Dim printer6, printer7, printer8, printer9, printer10 As String
        Dim e1, e2, e3, e4, e5 As String

        Dim newOrder As New Orders(myConnString)
        ' A fresh invoice ID for this terminal ties the cancellation record created next to its
        ' own invoice.
        invoiceID = newOrder.CreateInvoiceID(My.Settings.terminal)
        SQL = "SELECT customer_id, method FROM orders_pending WHERE id = " & grid.SelectedRows(0).Cells(0).Value
        Dim orderMethod As String = Query.SelectString(SQL, 1)
        ' Column 0 gives the customer_id; the method read from column 1 above is used again.
        newOrder.CreateOrder(grid.SelectedRows(0).Cells(0).Value, invoiceID, userID, Query.SelectInteger(SQL, 0), 0, 0, 0, 0, 0, 0, orderMethod, My.Settings.terminal, 0, ticketID, addressID, 0, 0, 0, "", 0, 0, 0, 0, "")

        ' Only the order row just created under the new invoice is marked 'X', so the cancellation
        ' shows up as a cancelled order of its own.
        SQL = "UPDATE orders SET status = 'X' WHERE invoice_id = " & invoiceID
        Query.NonQuery(SQL)

        ' The time is written as a 14-digit yyyyMMddHHmmss number, for example a time of 14:30:05
        ' ends in 143005. managerID is taken from the form's state.
        SQL = "INSERT INTO orders_cancelled (order_id, manager_id, date) VALUES (" & grid.SelectedRows(0).Cells(0).Value & "," & managerID & "," & Format(Now, "yyyyMMddHHmmss") & ")"
        Query.NonQuery(SQL)
        ' All three pending tables are keyed by the same selected order ID and all get status 'X'.
        ' This must happen before the list is repopulated at the end.
        SQL = "UPDATE orders_pending SET status = 'X' WHERE id = '" & grid.SelectedRows(0).Cells(0).Value & "'"
        Query.NonQuery(SQL)
        SQL = "UPDATE pending_order SET status = 'X' WHERE id = '" & grid.SelectedRows(0).Cells(0).Value & "'"
        Query.NonQuery(SQL)
        SQL = "UPDATE pending_options SET status = 'X' WHERE id = '" & grid.SelectedRows(0).Cells(0).Value & "'"
        Query.NonQuery(SQL)

        'LOAD RECEIPT PRINTER INFORMATION
        Dim receiptPrinter As New Printer(myConnString)
        printerID = 1
        For printerID = 0 To My.Settings.numPrinters - 1 ' get the correct receipt settings for each ticket
            Dim stationName As String
            ' Stations are numbered from 1, so slot 0 uses the "station1" setting, slot 1 uses
            ' "station2", and so on.
            stationID = printerID + 1
            ' Only stations 1 to 10 have a name setting here.
            Select Case stationID
                Case 1 : stationName = Query.GetSetting("station1", "settings_pos", False, "")
                Case 2 : stationName = Query.GetSetting("station2", "settings_pos", False, "")
                Case 3 : stationName = Query.GetSetting("station3", "settings_pos", False, "")
                Case 4 : stationName = Query.GetSetting("station4", "settings_pos", False, "")
                Case 5 : stationName = Query.GetSetting("station5", "settings_pos", False, "")
                Case 6 : stationName = Query.GetSetting("station6", "settings_pos", False, "")
                Case 7 : stationName = Query.GetSetting("station7", "settings_pos", False, "")
                Case 8 : stationName = Query.GetSetting("station8", "settings_pos", False, "")
                Case 9 : stationName = Query.GetSetting("station9", "settings_pos", False, "")
                Case 10 : stationName = Query.GetSetting("station10", "settings_pos", False, "")
            End Select
            ' Each receipt is built from the order ID (cell 0), the value in cell 1, the station
            ' number and name, and the terminal. It is stored at the slot matching its printer
            ' index, so receipts(0) goes with the first kitchen destination.
            receipts(printerID) = newOrder.CreateCancelReceipt(chars, grid.SelectedRows(0).Cells(0).Value, _
                                                            grid.SelectedRows(0).Cells(1).Value, stationID, _
                                                            stationName, My.Settings.terminal)
        Next printerID

        'PRINT TO THE KITCHEN
        Select Case orderMethod
            ' The order's method letter picks which of the eight per-method printer setting groups
            ' feeds the ten destinations.
            Case "D" 'dinein
                e1 = My.Settings.printer1_dinein
                e2 = My.Settings.printer2_dinein
                e3 = My.Settings.printer3_dinein
                e4 = My.Settings.printer4_dinein
                e5 = My.Settings.printer5_dinein
                printer6 = My.Settings.printer6_dinein
                printer7 = My.Settings.printer7_dinein
                printer8 = My.Settings.printer8_dinein
                printer9 = My.Settings.printer9_dinein
                printer10 = My.Settings.printer10_dinein
            Case "T" 'takeout
                e1 = My.Settings.printer1_takeout
                e2 = My.Settings.printer2_takeout
                e3 = My.Settings.printer3_takeout
                e4 = My.Settings.printer4_takeout
                e5 = My.Settings.printer5_takeout
                printer6 = My.Settings.printer6_takeout
                printer7 = My.Settings.printer7_takeout
                printer8 = My.Settings.printer8_takeout
                printer9 = My.Settings.printer9_takeout
                printer10 = My.Settings.printer10_takeout
            Case "V" 'delivery
                e1 = My.Settings.printer1_delivery
                e2 = My.Settings.printer2_delivery
                e3 = My.Settings.printer3_delivery
                e4 = My.Settings.printer4_delivery
                e5 = My.Settings.printer5_delivery
                printer6 = My.Settings.printer6_delivery
                printer7 = My.Settings.printer7_delivery
                printer8 = My.Settings.printer8_delivery
                printer9 = My.Settings.printer9_delivery
                printer10 = My.Settings.printer10_delivery
            Case "L" 'tableservice
                e1 = My.Settings.printer1_table
                e2 = My.Settings.printer2_table
                e3 = My.Settings.printer3_table
                e4 = My.Settings.printer4_table
                e5 = My.Settings.printer5_table
                printer6 = My.Settings.printer6_table
                printer7 = My.Settings.printer7_table
                printer8 = My.Settings.printer8_table
                printer9 = My.Settings.printer9_table
                printer10 = My.Settings.printer10_table
            Case "B" 'bar
                e1 = My.Settings.printer1_bar
                e2 = My.Settings.printer2_bar
                e3 = My.Settings.printer3_bar
                e4 = My.Settings.printer4_bar
                e5 = My.Settings.printer5_bar
                printer6 = My.Settings.printer6_bar
                printer7 = My.Settings.printer7_bar
                printer8 = My.Settings.printer8_bar
                printer9 = My.Settings.printer9_bar
                printer10 = My.Settings.printer10_bar
            Case "F" 'forhere
                e1 = My.Settings.printer1_forhere
                e2 = My.Settings.printer2_forhere
                e3 = My.Settings.printer3_forhere
                e4 = My.Settings.printer4_forhere
                e5 = My.Settings.printer5_forhere
                printer6 = My.Settings.printer6_forhere
                printer7 = My.Settings.printer7_forhere
                printer8 = My.Settings.printer8_forhere
                printer9 = My.Settings.printer9_forhere
                printer10 = My.Settings.printer10_forhere
            Case "G" 'togo
                e1 = My.Settings.printer1_togo
                e2 = My.Settings.printer2_togo
                e3 = My.Settings.printer3_togo
                e4 = My.Settings.printer4_togo
                e5 = My.Settings.printer5_togo
                printer6 = My.Settings.printer6_togo
                printer7 = My.Settings.printer7_togo
                printer8 = My.Settings.printer8_togo
                printer9 = My.Settings.printer9_togo
                printer10 = My.Settings.printer10_togo
            Case "U" 'drivethru
                e1 = My.Settings.printer1_drivethru
                e2 = My.Settings.printer2_drivethru
                e3 = My.Settings.printer3_drivethru
                e4 = My.Settings.printer4_drivethru
                e5 = My.Settings.printer5_drivethru
                printer6 = My.Settings.printer6_drivethru
                printer7 = My.Settings.printer7_drivethru
                printer8 = My.Settings.printer8_drivethru
                printer9 = My.Settings.printer9_drivethru
                printer10 = My.Settings.printer10_drivethru
        End Select

        ' The receipt array is handed over through Printers._Receipt before PrintKitchen is
        ' called. PrintKitchen receives only the printer count, the ten destinations and the
        ' terminal.
        Printers._Receipt = receipts
        Printers.PrintKitchen(My.Settings.numPrinters, e1, e2, e3, e4, e5, printer6, _
                              printer7, printer8, printer9, printer10, My.Settings.terminal, 0, 0)

        ' Only the list that the cancel came from is reloaded.
        If sender Is btnCancel Then PopulateTakeout() Else PopulateDrive()
    End Sub
    ''' <summary>
    ''' Sets method to "T" for takeout or "U" for drive-thru and clears tabID. With a row selected,
    ''' it then fills orderID, bigTicket and ticket2 to ticket4 and shows the ticket panel. With no
    ''' row selected, only method and tabID change.
    ''' </summary>
    Private Sub btnDrivePayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDrivePayout.Click, btnPayOut.Click
        ' The takeout list's pay out button works the same way on its own list.
        Dim grid As DataGridView = If(sender Is btnPayOut, dgvTakeout, dgvDrive)
        'Load a view of the tickets for this order
        method = If(sender Is btnPayOut, "T", "U")
        tabID = Nothing
        If grid.SelectedRows.Count > 0 Then
            orderID = grid.SelectedRows(0).Cells(0).Value
            'Mark any active tickets as paid = N
            Cart.UpdateTickets(orderID)

            'Get the next ticket to pay
            SQL = "SELECT TOP 1 ticket FROM orders_tickets WHERE paid = 'N' AND order_id = " & orderID & " ORDER BY ticket "
            ' bigTicket is the lowest-numbered ticket of this order still marked unpaid.
            bigTicket = Query.SelectInteger(SQL, 0)

            ticket2 = Nothing
            ticket3 = Nothing
            ticket4 = Nothing
            Dim k As Integer = 0
            ' Up to three other tickets of the order, sorted by paid flag then by ticket number,
            ' become the next ticket choices.
            SQL = "SELECT TOP 3 ticket FROM orders_tickets WHERE order_id = " & orderID & " AND ticket <> " & bigTicket & " ORDER BY paid, ticket"
            Try
                myConn = New SqlConnection(myConnString)
                myConn.Open()
                myCommand = New SqlCommand(SQL, myConn)
                myReader = myCommand.ExecuteReader()

                ' k counts the rows read so that the first, second and third rows go to ticket2,
                ' ticket3 and ticket4 in turn.
                Do While myReader.Read
                    k += 1
                    Select Case k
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
                ErrorLog.AppEventLog(ex, SQL)
            Finally
                ' The connection is disposed whether or not the read succeeded. On an error the
                ' failure is logged with the SQL text, and any slots not yet read stay Nothing.
                myConn.Dispose()
            End Try

            ' Slots still Nothing are filled with numbers past the order's highest ticket.
            ' Example: the order has only ticket 1 and bigTicket is 1, so MAX is 1 and the slots
            ' become 2, 3 and 4, and the next two checks are skipped. With tickets 1 and 2,
            ' ticket2 is 2, and the next check sets ticket3 to 3 and ticket4 to 4.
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

            ' The ticket panel is shown and brought to the front, and both pending panels are
            ' hidden so only one view is visible.
            PopulateTickets()
            pnlTickets.Visible = True
            pnlTickets.BringToFront()
            pnlDrivePending.Visible = False
            pnlTakeoutPending.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Runs each time a cell is painted and branches on the column header name. Several branches
    ''' query the database per cell, so the cost grows with visible rows times columns.
    ''' </summary>
    Private Sub dgvDrive_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvDrive.CellFormatting
        If dgvDrive.Columns(e.ColumnIndex).Name = "Order ID" Then
            e.Value = Order.DisplayOrderID(e.Value)
        End If

        If dgvDrive.Columns(e.ColumnIndex).Name = "Ready Date / Time" Then
            Dim startTime, warningTime As String
            ' Both bounds use the same 14-digit yyyyMMddHHmmss form as the stored ready time.
            ' Strings of that fixed width compare in time order, so ordinary string comparison
            ' works.
            startTime = Format(Now, "yyyyMMddHHmmss")
            warningTime = Format(Now.AddHours(1), "yyyyMMddHHmmss")
            ' A row is red when the ready time is already past and blue when it is more than an
            ' hour away. A row due within the next hour gets no colour change here and keeps its
            ' current style.
            If e.Value < startTime Then 'Enough time has passed that the order should have been completed by now. Turn RED
                dgvDrive.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Red
                dgvDrive.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Color.Red
            ElseIf e.Value > warningTime Then 'More than 60 minutes remain before the pending time of the order. Turn BLUE
                dgvDrive.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Blue
                dgvDrive.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Color.Blue
            End If
            ' Characters 5 and 6 (month), 7 and 8 (day), 1 to 4 (year), 9 and 10 (hour) and 11 and
            ' 12 (minute) are rearranged into MM/dd/yyyy HH:mm. The seconds are dropped.
            e.Value = Mid(e.Value, 5, 2) & "/" & Mid(e.Value, 7, 2) & "/" & Mid(e.Value, 1, 4) & " " & Mid(e.Value, 9, 2) & ":" & Mid(e.Value, 11, 2)
        End If

        If dgvDrive.Columns(e.ColumnIndex).Name = "Number of Tickets" Then
            ' The order's tickets are updated first. The count is then the number of distinct
            ' ticket groups in pending_order for this order.
            Cart.UpdateTickets(dgvDrive.Rows(e.RowIndex).Cells(0).Value)
            SQL = "SELECT null FROM pending_order WHERE id = " & dgvDrive.Rows(e.RowIndex).Cells(0).Value & " GROUP BY ticket"
            e.Value = Query.NumRows(SQL)
        End If

        If dgvDrive.Columns(e.ColumnIndex).Name = "Total Due" Then
            Dim print_total As Decimal
            ' The total due is the sum of each ticket's grand total. The cart is reloaded for the
            ' order on every ticket row read, and GetGrandTotal is asked for that ticket alone.
            SQL = "SELECT ticket FROM orders_tickets WHERE order_id = " & dgvDrive.Rows(e.RowIndex).Cells(0).Value
            Try
                myConn = New SqlConnection(myConnString)
                myConn.Open()
                myCommand = New SqlCommand(SQL, myConn)
                myReader = myCommand.ExecuteReader()

                Do While myReader.Read
                    Cart.LoadCart(cartItems, cartOptions, dgvDrive.Rows(e.RowIndex).Cells(0).Value)
                    Dim ticketTotal As Decimal = Cart.GetGrandTotal(dgvDrive.Rows(e.RowIndex).Cells(0).Value, cartItems, cartOptions, myReader.GetValue(0))
                    print_total += ticketTotal
                Loop

                myReader.Close()
                myCommand.Dispose()
                myConn.Close()
                ' The connection is disposed on both the success and the error path. After an
                ' error, the total shown is whatever was summed before the failure.
                myConn.Dispose()
            Catch ex As Exception
                ErrorLog.AppEventLog(ex, SQL)
                myConn.Dispose()
            End Try
            e.Value = Format(print_total, "c")
        End If

        If dgvDrive.Columns(e.ColumnIndex).Name = "Employee" Then
            Dim empID As Integer
            ' The employee is taken from the first pending_order row of the order. Their first and
            ' last names are stored encrypted, so the query decrypts them and joins them with a
            ' space.
            SQL = "SELECT TOP 1 user_id FROM pending_order WHERE id = " & dgvDrive.Rows(e.RowIndex).Cells(0).Value
            empID = Query.SelectInteger(SQL, 0)
            SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & empID
            e.Value = Query.SelectString(SQL, 0)
        End If
        If dgvDrive.Columns(e.ColumnIndex).Name = "Customer" Then
            ' The Customer cell holds a customer ID, which is replaced for display by the
            ' decrypted first and last name.
            SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id = " & dgvDrive.Rows(e.RowIndex).Cells("Customer").Value
            e.Value = Query.SelectString(SQL, 0)
        End If

    End Sub

    ''' <summary>
    ''' The list is reloaded before the drive-thru panel is shown, so it reflects any changes made
    ''' while the panel was hidden.
    ''' </summary>
    Private Sub Button102_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDriveThruOrders.Click
        PopulateDrive()
        pnlDrivePending.Visible = True
        pnlDrivePending.BringToFront()
    End Sub

    Private Sub dgvDrive_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvDrive.SelectionChanged
        ' The pay out, cancel and edit buttons appear once any selection change happens in the
        ' drive-thru grid.
        btnDrivePayout.Visible = True
        btnDriveCancel.Visible = True
        btnDriveEdit.Visible = True
    End Sub

    Private Sub dgvDrive_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDrive.CellContentClick

    End Sub

    Private Sub Button113_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransferInventory.Click
        ' Opening inventory transfer needs the "transfer_inventory" approval. Any result other
        ' than OK stops before the transfer form opens.
        Using frm As New frmPassword("Transfer Inventory", 0, "Main", "transfer_inventory", True, "")
            frm.formMain = Me
            frm.formLogin = formLogin
            If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using

        ' The transfer form is shown modally and disposed when it closes.
        Using Frm As New frmTransferInventory
            Frm.ShowDialog()
        End Using

    End Sub

    Private Sub Button74_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKitchenTickets.Click

        ' Reprinting kitchen tickets needs the "reprint_kitchen" approval first. A refusal leaves
        ' the receipts form unopened.
        Using frm As New frmPassword("Kitchen Tickets", 0, "Main", "reprint_kitchen", True, "")
            frm.formMain = Me
            frm.formLogin = formLogin
            If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using

        Using Frm As New frmKitchenReceipts
            Frm.ShowDialog()
        End Using

    End Sub
End Class
