Imports System.Data.SqlClient

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub Button103_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutDeliveryOrders.Click
        pnlDeliveryOut.Visible = True
        pnlDeliveryPending.Visible = False
        PopulateDeliveryOut()
    End Sub

    Private Sub btnCancelDelivery_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelDelivery.Click
        ' The cancel proceeds only on a Yes answer; any other result leaves every table untouched,
        ' and Using disposes the dialog either way.
        Using dialog As New frmConfirm("Are you sure you want to cancel this order?", False, "", "")
            If dialog.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        '//Override Settings
        If Query.GetSetting("override_delivery_cancel", "settings_pos", False, "") = "Y" Then
            ' When the setting is "Y", a password check for the delivery_cancel privilege must
            ' also return OK before anything is written.
            Using pw As New frmPassword("Cancel Delivery Order", 0, "Main", "delivery_cancel", True, "")
                pw.formLogin = formLogin
                pw.formMain = Me
                If pw.ShowDialog() <> DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        End If


        ' The cancellation is recorded as a new order: a fresh invoice ID is made for this
        ' terminal, then CreateOrder links it to the selected row's ID from column 1, with the
        ' pending customer and method and zeroed amounts.
        Dim cOrder As New MELRATRA.Orders(myConnString)
        Dim invoiceID As Integer = cOrder.CreateInvoiceID(My.Settings.terminal)

        '//Create Order
        SQL = "SELECT customer_id, method FROM orders_pending WHERE id = " & dgvDelivery.SelectedRows(0).Cells(1).Value
        ' Column 1 of the query is the order's method letter. It is passed to CreateOrder and
        ' later picks which printer set receives the cancel receipts.
        Dim orderMethod As String = Query.SelectString(SQL, 1)
        cOrder.CreateOrder(dgvDelivery.SelectedRows(0).Cells(1).Value, invoiceID, userID, Query.SelectInteger(SQL, 0), 0, 0, 0, 0, 0, 0, orderMethod, My.Settings.terminal, 0, ticketID, addressID, 0, 0, 0, "", 0, 0, 0, 0, "")

        ' The new order is found by the invoice ID just created and is marked 'X' straight away.
        SQL = "UPDATE orders SET status = 'X' WHERE invoice_id = " & invoiceID
        Query.NonQuery(SQL)

        '//Add Cancel Receipt
        SQL = "INSERT INTO orders_cancelled (order_id, manager_id, date) VALUES (" & dgvDelivery.SelectedRows(0).Cells(1).Value & "," & managerID & "," & Format(Now, "yyyyMMddHHmmss") & ")"
        ' The cancel record stores the pending order ID, managerID and the current time as a
        ' 14-digit yyyyMMddHHmmss number with no quotes.
        Query.NonQuery(SQL)

        '//Update pending table and pending order
        SQL = "UPDATE orders_pending SET status = 'X' WHERE id = '" & dgvDelivery.SelectedRows(0).Cells(1).Value & "'"
        ' The same selected ID from column 1 is marked 'X' here and in the next three updates:
        ' orders_pending, orders, pending_order and pending_options.
        Query.NonQuery(SQL)

        ' Unlike the update after CreateOrder, this one matches orders by order_id rather than
        ' invoice_id.
        SQL = "UPDATE orders SET status = 'X' WHERE order_id = '" & dgvDelivery.SelectedRows(0).Cells(1).Value & "'"
        Query.NonQuery(SQL)

        SQL = "UPDATE pending_order SET status = 'X' WHERE id = '" & dgvDelivery.SelectedRows(0).Cells(1).Value & "'"
        Query.NonQuery(SQL)

        SQL = "UPDATE pending_options SET status = 'X' WHERE id = '" & dgvDelivery.SelectedRows(0).Cells(1).Value & "'"
        Query.NonQuery(SQL)

        '//Create A Cancel Receipt
        Dim cPrinter As New MELRATRA.Printer(myConnString)
        Dim i As Integer = 1
        ' tmpR has indices 0 to 9, so numPrinters must be 10 or less. Slot i holds the receipt for
        ' station i + 1.
        Dim tmpR(9) As String
        For i = 0 To (My.Settings.numPrinters - 1)
            ' roundRobin is the 1-based station number. For example, i = 0 reads the station1
            ' setting and i = 9 reads station10.
            Dim roundRobin As Integer = i + 1
            Dim mySetting As String
            Select Case roundRobin
                Case 1 : mySetting = Query.GetSetting("station1", "settings_pos", False, "")
                Case 2 : mySetting = Query.GetSetting("station2", "settings_pos", False, "")
                Case 3 : mySetting = Query.GetSetting("station3", "settings_pos", False, "")
                Case 4 : mySetting = Query.GetSetting("station4", "settings_pos", False, "")
                Case 5 : mySetting = Query.GetSetting("station5", "settings_pos", False, "")
                Case 6 : mySetting = Query.GetSetting("station6", "settings_pos", False, "")
                Case 7 : mySetting = Query.GetSetting("station7", "settings_pos", False, "")
                Case 8 : mySetting = Query.GetSetting("station8", "settings_pos", False, "")
                Case 9 : mySetting = Query.GetSetting("station9", "settings_pos", False, "")
                Case 10 : mySetting = Query.GetSetting("station10", "settings_pos", False, "")
            End Select
            ' Each station gets its own cancel receipt, built from that station's setting for the
            ' same pending order and invoice.
            tmpR(i) = cOrder.CreateCancelReceipt(chars, dgvDelivery.SelectedRows(0).Cells(1).Value, invoiceID, roundRobin, mySetting, My.Settings.terminal)
        Next

        Dim Printer1 As String
        Dim Printer2 As String
        Dim Printer3 As String
        Dim Printer4 As String
        Dim Printer5 As String
        Dim Printer6 As String
        Dim Printer7 As String
        Dim Printer8 As String
        Dim Printer9 As String
        Dim Printer10 As String
        ' Eight method letters each map to a set of ten printer names from the settings. Any other
        ' letter leaves all ten names Nothing.
        Select Case orderMethod
            Case "D"    'Dine In
                Printer1 = My.Settings.printer1_dinein
                Printer2 = My.Settings.printer2_dinein
                Printer3 = My.Settings.printer3_dinein
                Printer4 = My.Settings.printer4_dinein
                Printer5 = My.Settings.printer5_dinein
                Printer6 = My.Settings.printer6_dinein
                Printer7 = My.Settings.printer7_dinein
                Printer8 = My.Settings.printer8_dinein
                Printer9 = My.Settings.printer9_dinein
                Printer10 = My.Settings.printer10_dinein
            Case "T"    'Take Out
                Printer1 = My.Settings.printer1_takeout
                Printer2 = My.Settings.printer2_takeout
                Printer3 = My.Settings.printer3_takeout
                Printer4 = My.Settings.printer4_takeout
                Printer5 = My.Settings.printer5_takeout
                Printer6 = My.Settings.printer6_takeout
                Printer7 = My.Settings.printer7_takeout
                Printer8 = My.Settings.printer8_takeout
                Printer9 = My.Settings.printer9_takeout
                Printer10 = My.Settings.printer10_takeout
            Case "V"    'Delivery
                Printer1 = My.Settings.printer1_delivery
                Printer2 = My.Settings.printer2_delivery
                Printer3 = My.Settings.printer3_delivery
                Printer4 = My.Settings.printer4_delivery
                Printer5 = My.Settings.printer5_delivery
                Printer6 = My.Settings.printer6_delivery
                Printer7 = My.Settings.printer7_delivery
                Printer8 = My.Settings.printer8_delivery
                Printer9 = My.Settings.printer9_delivery
                Printer10 = My.Settings.printer10_delivery
            Case "L"    'Dine In - Convert To Here
                Printer1 = My.Settings.printer1_table
                Printer2 = My.Settings.printer2_table
                Printer3 = My.Settings.printer3_table
                Printer4 = My.Settings.printer4_table
                Printer5 = My.Settings.printer5_table
                Printer6 = My.Settings.printer6_table
                Printer7 = My.Settings.printer7_table
                Printer8 = My.Settings.printer8_table
                Printer9 = My.Settings.printer9_table
                Printer10 = My.Settings.printer10_table
            Case "B"    'Bar Printers
                Printer1 = My.Settings.printer1_bar
                Printer2 = My.Settings.printer2_bar
                Printer3 = My.Settings.printer3_bar
                Printer4 = My.Settings.printer4_bar
                Printer5 = My.Settings.printer5_bar
                Printer6 = My.Settings.printer6_bar
                Printer7 = My.Settings.printer7_bar
                Printer8 = My.Settings.printer8_bar
                Printer9 = My.Settings.printer9_bar
                Printer10 = My.Settings.printer10_bar
            Case "F"    'Table Service
                Printer1 = My.Settings.printer1_forhere
                Printer2 = My.Settings.printer2_forhere
                Printer3 = My.Settings.printer3_forhere
                Printer4 = My.Settings.printer4_forhere
                Printer5 = My.Settings.printer5_forhere
                Printer6 = My.Settings.printer6_forhere
                Printer7 = My.Settings.printer7_forhere
                Printer8 = My.Settings.printer8_forhere
                Printer9 = My.Settings.printer9_forhere
                Printer10 = My.Settings.printer10_forhere
            Case "G"    'New To Go Printers
                Printer1 = My.Settings.printer1_togo
                Printer2 = My.Settings.printer2_togo
                Printer3 = My.Settings.printer3_togo
                Printer4 = My.Settings.printer4_togo
                Printer5 = My.Settings.printer5_togo
                Printer6 = My.Settings.printer6_togo
                Printer7 = My.Settings.printer7_togo
                Printer8 = My.Settings.printer8_togo
                Printer9 = My.Settings.printer9_togo
                Printer10 = My.Settings.printer10_togo
            Case "U"    'New Drive Thru Printers
                Printer1 = My.Settings.printer1_drivethru
                Printer2 = My.Settings.printer2_drivethru
                Printer3 = My.Settings.printer3_drivethru
                Printer4 = My.Settings.printer4_drivethru
                Printer5 = My.Settings.printer5_drivethru
                Printer6 = My.Settings.printer6_drivethru
                Printer7 = My.Settings.printer7_drivethru
                Printer8 = My.Settings.printer8_drivethru
                Printer9 = My.Settings.printer9_drivethru
                Printer10 = My.Settings.printer10_drivethru
        End Select

        '//Create Print Object 
        Printers._Receipt = tmpR
        ' The receipts are handed over through Printers._Receipt just before this call, because
        ' PrintKitchen is given only the count, the printer names and the terminal.
        Printers.PrintKitchen(My.Settings.numPrinters, Printer1, Printer2, Printer3, Printer4, Printer5, Printer6, Printer7, Printer8, Printer9, Printer10, My.Settings.terminal, 0, 0)

        '//Refresh And Reload
        PopulateDelivery()
    End Sub

    Private Sub Button63_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button63.Click
        Dim firstRow As Integer = dgvDelivery.FirstDisplayedScrollingRowIndex
        ' Scrolls up one row and stops at the top. An index of 0 or -1, which means no row is
        ' shown, leaves the grid as it is.
        If firstRow > 0 Then
            dgvDelivery.FirstDisplayedScrollingRowIndex = firstRow - 1
        End If
    End Sub
    Private Sub Button62_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button62.Click
        Dim firstRow As Integer = dgvDelivery.FirstDisplayedScrollingRowIndex
        ' Scrolls down one row whenever some row is displayed.
        If firstRow >= 0 Then
            dgvDelivery.FirstDisplayedScrollingRowIndex = firstRow + 1
        End If
    End Sub

    ''' <summary>
    ''' The order is reopened in edit mode as a delivery order ("V"). Checkout and reset are hidden,
    ''' so only saving is offered.
    ''' </summary>
    Private Sub btnEditDelivery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditDelivery.Click
        '//Account for Editing
        editOrder = True
        btnCheckout.Visible = False
        btnSaveOrder.Visible = True
        btnReset.Visible = False
        method = "V"

        '//Get Info for This Specific Order
        orderID = dgvDelivery.SelectedRows(0).Cells(1).Value

        '//Update Tickets on This Order to see how many there are
        Cart.UpdateTickets(orderID)
        ' This uses the same ticket choice as opening a bar tab, after UpdateTickets has run on
        ' the order. For example, with only ticket 2 paid and nothing unpaid, the loop stops at
        ' once on ticket 1.
        SQL = "SELECT TOP 1 ticket FROM orders_tickets WHERE paid = 'N' AND order_id = " & orderID & " ORDER BY ticket "
        If Query.NumRows(SQL) > 0 Then
            ticketID = Query.SelectInteger(SQL, 0)
        Else
            ticketID = 1
            Dim loops As Integer = 0
            While loops <> 1
                SQL = "SELECT null FROM orders_tickets WHERE paid = 'Y' AND ticket = " & ticketID & " AND order_id = " & orderID
                If Query.NumRows(SQL) > 0 Then
                    ticketID = ticketID + 1
                Else
                    loops = 1
                End If
            End While
        End If

        '//Update Buttons for Tickets
        btnTIcket.Text = ticketID
        btnTicketShow.Text = "Ticket #" & ticketID

        '//If the Order Is Pending - Trigger the Pending Logic
        pnlOrder.Visible = True
        btnCurrentOrder.Visible = False

        pnlCart.Visible = True
        ' The cart is reset before the category list is shown from category 1 and before the
        ' order's items are loaded into dgvCart.
        pnlCartReset()

        catNum = 1
        PopulateCategory()

        ' The delivery list is hidden only after the order panel and cart are shown.
        pnlDelivery.Visible = False

        '//Get Customer and Address ID Since It Can be Edited
        SQL = "SELECT customer_id, address_id FROM orders_pending WHERE id = " & orderID
        ' Column 0 of the query is customer_id and column 1 is address_id; both come from the same
        ' pending row.
        customerID = Query.SelectInteger(SQL, 0)
        addressID = Query.SelectInteger(SQL, 1)

        '//Create Unique ID Used For Identifying Cart Orders - To Be Used As Order ID
        uniqueID = Order.GetUniqueID(My.Settings.terminal)
        ' The cart shows the stored items of orderID, while uniqueID is taken fresh for this
        ' terminal.
        ShowItems(dgvCart, orderID, False, False)
    End Sub

    Private Sub Button66_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button66.Click
        Dim firstRow As Integer = dgvOut.FirstDisplayedScrollingRowIndex
        If firstRow > 0 Then
            dgvOut.FirstDisplayedScrollingRowIndex = firstRow - 1
        End If
    End Sub
    Private Sub Button65_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button65.Click
        Dim firstRow As Integer = dgvOut.FirstDisplayedScrollingRowIndex
        If firstRow >= 0 Then
            dgvOut.FirstDisplayedScrollingRowIndex = firstRow + 1
        End If
    End Sub

    ''' <summary>
    ''' Row indexes below 0 come from header clicks and are ignored.
    ''' </summary>
    Private Sub dgvDelivery_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDelivery.CellClick
        Dim currentRow As Integer = e.RowIndex
        If e.RowIndex >= 0 Then
            btnDriverOut.Visible = True
            ' Cancel and edit are offered only while the pending_order row for the clicked ID
            ' still has status 'O'. Other rows get only driver out, map, reprint and details.
            SQL = "SELECT null FROM pending_order WHERE id = " & dgvDelivery.Rows(currentRow).Cells(1).Value & " AND status = 'O'"
            If Query.NumRows(SQL) > 0 Then
                btnCancelDelivery.Visible = True
                btnEditDelivery.Visible = True
            Else
                btnCancelDelivery.Visible = False
                btnEditDelivery.Visible = False
            End If
            btnMapIt.Visible = True
            btnReprintDelivery.Visible = True
            btnDeliveryOrderDetails.Visible = True
            ' The Tag values hold the grid row index, not the order ID.
            btnCancelDelivery.Tag = currentRow
            btnDriverOut.Tag = currentRow
            btnEditDelivery.Tag = currentRow
            ' Column 0 works as a check mark that toggles between 1 and 0, and driver-out reads it
            ' to pick rows. An empty cell compares as not equal to 1, so the first click sets it
            ' to 1.
            If dgvDelivery.Rows(e.RowIndex).Cells(0).Value <> 1 Then
                dgvDelivery.Rows(e.RowIndex).Cells(0).Value = 1
            Else
                dgvDelivery.Rows(e.RowIndex).Cells(0).Value = 0
            End If
        End If
    End Sub

    Private Sub btnDriverOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDriverOut.Click
        ' orders_delivery_out is a per-terminal list. This terminal's old rows are deleted first,
        ' so only the rows marked now are sent out.
        SQL = "DELETE FROM orders_delivery_out WHERE terminal = '" & My.Settings.terminal & "'"
        Query.NonQuery(SQL)

        Dim recCount As Integer = 0
        For Each row As DataGridViewRow In dgvDelivery.Rows
            If row.Cells(0).Value = 1 Then
                SQL = "INSERT INTO orders_delivery_out (terminal, order_id) VALUES ('" & My.Settings.terminal & "'," & row.Cells(1).Value & ")"
                Query.NonQuery(SQL)
                recCount += 1
            End If
        Next
        ' With no marked rows, no dialog is shown and nothing more is written.
        If recCount > 0 Then
            '//Login To Manager With Driver Privileges
            Using frmDriverID As New frmDriverID()
                frmDriverID.formLogin = formLogin
                frmDriverID.formMain = Me
                If frmDriverID.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End Using

            '//Bring Up Driver Selection
            If User.HasPrivaledge("delivery_out", driverID) = True Then
                Using frmDriver As New frmDriver
                    frmDriver.formMain = Me
                    If frmDriver.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                End Using
            End If
            Using frmDriver_Confirm As New frmDriver_Confirm
                frmDriver_Confirm.formMain = Me
                If frmDriver_Confirm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End Using

            ' The list is read back for this terminal. For each order ID, a delivery row with
            ' driverID and a timestamp is inserted and the pending order is set to 'D'. These
            ' writes go through Query.NonQuery while this reader stays open on its own connection.
            SQL = "SELECT order_id FROM orders_delivery_out WHERE terminal = '" & My.Settings.terminal & "'"
            Try
                myConn = New SqlConnection(myConnString)
                myConn.Open()

                myCommand = New SqlCommand(SQL, myConn)
                myReader = myCommand.ExecuteReader()

                While myReader.Read()
                    SQL = "INSERT INTO orders_delivery (invoice_id, driver_id, timestamp) VALUES (" & myReader.GetValue(0) & "," & driverID & "," & Time.returnTimeStamp(Now) & ")"
                    Query.NonQuery(SQL)
                    SQL = "UPDATE orders_pending SET status = 'D' WHERE id = " & myReader.GetValue(0)
                    Query.NonQuery(SQL)
                End While

                myReader.Close()
                myCommand.Dispose()
                myConn.Close()
                myConn.Dispose()
            Catch ex As Exception
                ' The logged SQL is the last statement built, which may be an insert or update
                ' from inside the loop rather than the SELECT.
                ErrorLog.AppEventLog(ex, SQL)
                myConn.Dispose()
            End Try

            '//Populate Out Deliveries
            PopulateDelivery()
        End If
    End Sub

    Private Sub dgvCredit_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCredit.CellClick
        ' The reprint button is shown once a row is selected and is not hidden again here.
        If dgvCredit.SelectedRows.Count > 0 Then
            btnReprintCredit.Visible = True
        End If
    End Sub

    Private Sub dgvTabs_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvTabs.CellFormatting
        If dgvTabs.Columns(e.ColumnIndex).Name = "Order ID" Then
            ' Order IDs are shown through Order.DisplayOrderID rather than as stored.
            e.Value = Order.DisplayOrderID(e.Value)
        End If

        If dgvTabs.Columns(e.ColumnIndex).Name = "Date Opened" Then
            ' The stored value is read as a digit string with Mid, which counts from 1. Characters
            ' 5-6, 7-8 and 1-4 become month/day/year, and 9-10 and 11-12 become hours:minutes.
            e.Value = Mid(e.Value, 5, 2) & "/" & Mid(e.Value, 7, 2) & "/" & Mid(e.Value, 1, 4) & " " & Mid(e.Value, 9, 2) & ":" & Mid(e.Value, 11, 2)
        ElseIf dgvTabs.Columns(e.ColumnIndex).Name = "Employee" Then
            ' The Employee cell holds an employee_id, and the text shown is the decrypted first
            ' and last names joined by a space. One query runs each time such a cell is formatted.
            SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & e.Value
            e.Value = Query.SelectString(SQL, 0)
        End If
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransferTab.Click
        If dgvTabs.SelectedRows.Count > 0 Then
            ' tabID is set before the confirmations, so it changes even when the transfer is then
            ' cancelled.
            tabID = dgvTabs.SelectedRows(0).Cells(0).Value

            Using confirm As New frmConfirm("Are you sure you wish to transfer this tab?", False, "", "")
                If confirm.ShowDialog <> DialogResult.Yes Then
                    Exit Sub
                End If
            End Using

            ' The chosen server is written into txtTransferTo, and that text is then the user
            ' whose password is checked and the new owner of the tab.
            Using lookupUser As New frmServerUser
                lookupUser.textBox = Me.txtTransferTo
                If lookupUser.ShowDialog <> DialogResult.OK Then
                    Exit Sub
                End If
            End Using

            '//Password Overview
            Using frmPassword As New frmPassword("", txtTransferTo.Text, "", "None", False, "")
                frmPassword.formMain = Me
                frmPassword.formLogin = Me.formLogin
                If frmPassword.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End Using

            ' txtTransferTo.Text must parse as an integer; otherwise CInt throws before the update
            ' runs.
            SQL = "UPDATE orders_tabs SET employee_id = " & CInt(txtTransferTo.Text) & " WHERE tab_id = " & tabID
            Query.NonQuery(SQL)
            PopulateTabs()
        End If
    End Sub

End Class
