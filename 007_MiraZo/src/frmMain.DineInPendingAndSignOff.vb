' Runs the dine-in pending-orders panel of the main form: opening it after a till and bank check,
' choosing a set of tickets for checkout, cancelling an order and printing cancel slips, reopening
' an order for editing, scrolling the grid, and signing off an idle terminal. The handlers share
' form-level fields such as orderID, ticketID, method, SQL and the ticket numbers, which they set
' before calling PopulateDineIn, PopulateTickets, ShowItems and the other fillers. In the dine-in
' grid, handlers read column 0 as the pending order id and column 1 as the invoice id. The
' sign-off timer calls subDetectIdle on each tick, and that sets mbIsIdle once the cursor has
' stayed still for SHUT_DOWN_SECONDS.
Imports MELRATRA
Imports System.Data.SqlClient

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lets the user open the dine-in panel only if they are assigned to this terminal's till, or
    ''' if the bank_dinein setting is "Y". Without a till on the terminal, only that setting
    ''' decides. Once through, it hides the other panels, resets the ticket to 1 and fills the grid.
    ''' </summary>
    Private Sub btnPendDineIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPendDineIn.Click
        ' This is set before the access check, so it stays changed even when the handler exits
        ' early.
        btnTIcket.Text = 1

        If My.Settings.has_till = True Then
            ' A result of 0 is taken to mean the user has no till on this terminal, as the message
            ' below says.
            If Till.GetTillUser(userID, My.Settings.terminal) = 0 Then
                ' Any value other than "Y", including an empty one, blocks access.
                If Not Query.GetSetting("bank_dinein", "settings_pos", False, "") = "Y" Then
                    Dim formDialog As New frmDialog("You are not assigned to this till and personal banks are not allowed on this order type.")
                    Try
                        formDialog.ShowDialog()
                    Finally
                        formDialog.Dispose()
                    End Try
                    Exit Sub
                End If
            End If
        Else
            If Not Query.GetSetting("bank_dinein", "settings_pos", False, "") = "Y" Then
                Dim formDialog As New frmDialog("Till not configured on this terminal and personal banks are not allowed on this order type.")
                Try
                    formDialog.ShowDialog()
                Finally
                    formDialog.Dispose()
                End Try
                Exit Sub
            End If
        End If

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
        pnlDineIn.Visible = True
        ' The handler always starts at ticket 1, whatever ticket was shown before.
        ticketID = 1
        btnTicketShow.Text = "Ticket #" & ticketID
        PopulateDineIn()
    End Sub

    ''' <summary>
    ''' Works out up to four ticket numbers for the selected order. bigTicket is the lowest-numbered
    ''' unpaid ticket. ticket2 to ticket4 are the order's other tickets. Slots still empty after the
    ''' query get new numbers past the highest existing ticket. Zero marks an empty slot all through
    ''' this method.
    ''' </summary>
    Private Sub btnCheckDine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckDine.Click
        method = "D"
        tabID = 0
        ' Runs only with a row selected.
        If dgvDineIn.SelectedRows.Count > 0 Then
            orderID = dgvDineIn.SelectedRows(0).Cells(0).Value
            Cart.UpdateTickets(orderID)

            SQL = "SELECT TOP 1 ticket FROM orders_tickets WHERE paid = 'N' AND order_id = " & orderID & " ORDER BY ticket "
            bigTicket = Query.SelectInteger(SQL, 0)
            ticket2 = 0
            ticket3 = 0
            ticket4 = 0
            Dim check As Integer = 0
            ' Leaves out bigTicket and sorts by the paid value first and then by ticket number.
            ' TOP 3 means at most ticket2, ticket3 and ticket4 are filled.
            SQL = "SELECT TOP 3 ticket FROM orders_tickets WHERE order_id = @orderID AND ticket <> @bigTicket ORDER BY paid, ticket"
            Try
                myConn = New SqlConnection(myConnString)
                myConn.Open()
                myCommand = New SqlCommand(SQL, myConn)
                myCommand.Parameters.AddWithValue("@orderID", orderID)
                myCommand.Parameters.AddWithValue("@bigTicket", bigTicket)
                myReader = myCommand.ExecuteReader()
                ' check counts the rows read. The first row goes to ticket2, the second to ticket3
                ' and the third to ticket4, and any slot with no row stays 0.
                While myReader.Read
                    check = check + 1
                    Select Case check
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

            ' No other ticket was found, so three new numbers follow the current maximum. For
            ' example, an order with only ticket 1 gets 2, 3 and 4.
            If ticket2 = 0 Then
                SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
                ticket2 = Query.SelectInteger(SQL, 0) + 1
                ticket3 = ticket2 + 1
                ticket4 = ticket2 + 2
            End If
            ' One other ticket was found. For example, tickets 1 and 2 give a maximum of 2, so
            ' ticket3 = 3 and ticket4 = 4.
            If ticket3 = 0 Then
                SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
                ticket3 = Query.SelectInteger(SQL, 0) + 1
                ticket4 = ticket3 + 1
            End If
            ' Two other tickets were found, so only the last slot takes maximum + 1.
            If ticket4 = 0 Then
                SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
                ticket4 = Query.SelectInteger(SQL, 0) + 1
            End If

            ' PopulateTickets runs after all four ticket fields are set, then the ticket panel
            ' replaces the dine-in panel.
            PopulateTickets()
            pnlTickets.Visible = True
            pnlDineIn.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Cancels the selected pending order. The user must confirm, and must also pass a password
    ''' form when override_takeout_cancel is "Y". The handler then writes a new order under a new
    ''' invoice marked 'X', logs the cancellation, marks the pending rows 'X', prints a cancel slip
    ''' for each configured printer and refreshes the grid.
    ''' </summary>
    Private Sub btnCancelDine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelDine.Click
        Dim formConfirm As New frmConfirm("Are you sure you want to cancel this order?", False, "", "")
        Try
            ' Any answer other than Yes stops the cancel. The Finally block disposes the form on
            ' both paths.
            If formConfirm.ShowDialog <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        Finally
            formConfirm.Dispose()
        End Try
        If Query.GetSetting("override_takeout_cancel", "settings_pos", False, "") = "Y" Then
            Dim formPassword As New frmPassword("Cancel Order", 0, "Main", "takeout_cancel", True, "")
            formPassword.formLogin = formLogin
            formPassword.formMain = Me
            Try
                If formPassword.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            Finally
                formPassword.Dispose()
            End Try
        End If

        Dim cOrder As New Orders(myConnString)
        ' A new invoice number for this terminal. The order created below is stored under it and
        ' then marked cancelled.
        Dim cInvoice As Integer = cOrder.CreateInvoiceID(My.Settings.terminal)

        ' Column 0 gives the customer_id and column 1 the method, which the printers below also
        ' follow.
        SQL = "SELECT customer_id, method FROM orders_pending WHERE id = " & dgvDineIn.SelectedRows(0).Cells(0).Value
        Dim orderMethod As String = Query.SelectString(SQL, 1)
        ' The same query runs again here to read customer_id from column 0. The new order carries
        ' the pending order id, the user, the method read above and the current ticketID and
        ' addressID.
        cOrder.CreateOrder(dgvDineIn.SelectedRows(0).Cells(0).Value, cInvoice, userID, Query.SelectInteger(SQL, 0), 0, 0, 0, 0, 0, 0, orderMethod, My.Settings.terminal, 0, ticketID, addressID, 0, 0, 0, "", 0, 0, 0, 0, "")
        SQL = "UPDATE orders SET status = 'X' WHERE invoice_id = " & cInvoice
        Query.NonQuery(SQL)

        ' The date is stored as a yyyyMMddHHmmss number, not as a date type. The manager id is
        ' whatever managerID holds at this point.
        SQL = "INSERT INTO orders_cancelled (order_id, manager_id, date) VALUES (" & dgvDineIn.SelectedRows(0).Cells(0).Value & "," & managerID & "," & Format(Now(), "yyyyMMddHHmmss") & ")"
        Query.NonQuery(SQL)

        ' From here on, rows keyed by the pending order id in orders_pending, pending_order and
        ' pending_options are marked 'X'.
        SQL = "UPDATE orders_pending SET status = 'X' WHERE id = '" & dgvDineIn.SelectedRows(0).Cells(0).Value & "'"
        Query.NonQuery(SQL)
        ' This marks the order under the grid's invoice id (column 1), besides the new cancel
        ' invoice marked above.
        SQL = "UPDATE orders SET status = 'X' WHERE invoice_id = '" & dgvDineIn.SelectedRows(0).Cells(1).Value & "'"
        Query.NonQuery(SQL)

        SQL = "UPDATE pending_order SET status = 'X' WHERE id = '" & dgvDineIn.SelectedRows(0).Cells(0).Value & "' "
        Query.NonQuery(SQL)
        SQL = "UPDATE pending_options SET status = 'X' WHERE id = '" & dgvDineIn.SelectedRows(0).Cells(0).Value & "'"
        Query.NonQuery(SQL)

        Dim pPrint As New Printer(myConnString)
        ' The For statement below resets this to 0 before first use.
        Dim slipIndex As Integer = 1
        Dim station As String
        ' The array has ten slots, 0 to 9, one per station. numPrinters must therefore be 10 or
        ' less, or the loop indexes past the end.
        Dim arrayReceipt(9) As String
        For slipIndex = 0 To My.Settings.numPrinters - 1
            Dim printerX As Integer = slipIndex + 1
            Select Case printerX
                Case 1
                    station = Query.GetSetting("station1", "settings_pos", False, "")
                Case 2
                    station = Query.GetSetting("station2", "settings_pos", False, "")
                Case 3
                    station = Query.GetSetting("station3", "settings_pos", False, "")
                Case 4
                    station = Query.GetSetting("station4", "settings_pos", False, "")
                Case 5
                    station = Query.GetSetting("station5", "settings_pos", False, "")
                Case 6
                    station = Query.GetSetting("station6", "settings_pos", False, "")
                Case 7
                    station = Query.GetSetting("station7", "settings_pos", False, "")
                Case 8
                    station = Query.GetSetting("station8", "settings_pos", False, "")
                Case 9
                    station = Query.GetSetting("station9", "settings_pos", False, "")
                Case 10
                    station = Query.GetSetting("station10", "settings_pos", False, "")
            End Select
            ' slipIndex pairs with printerX = slipIndex + 1. For example, slot 0 goes to printer
            ' 1 with the station1 label.
            arrayReceipt(slipIndex) = cOrder.CreateCancelReceipt(chars, dgvDineIn.SelectedRows(0).Cells(0).Value, dgvDineIn.SelectedRows(0).Cells(1).Value, printerX, station, My.Settings.terminal)
        Next
        ' One name per printer slot, set by the order method below and passed in order to
        ' PrintKitchen.
        Dim printer1, printer2, printer3, printer4, printer5, printer6, printer7, printer8, printer9, printer10 As String
        ' Printer names follow the method of the order being cancelled, read from orders_pending
        ' above. If no case matches, the printer names stay Nothing.
        Select Case orderMethod
            Case "D"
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
            Case "T"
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
            Case "V"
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
            Case "L"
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
            Case "B"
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
            Case "F"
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
            Case "G"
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
            Case "U"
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
        ' The printer receives the whole receipt array and the printer count. Slot n of the array
        ' lines up with printer n + 1.
        pPrint._Receipt = arrayReceipt
        pPrint.PrintKitchen(My.Settings.numPrinters, printer1, printer2, printer3, printer4, printer5, printer6, printer7, printer8, printer9, printer10, My.Settings.terminal, 0, 0)
        PopulateDineIn()
    End Sub

    ''' <summary>
    ''' Reopens the selected dine-in order in the cart for editing. It records the order and invoice
    ''' ids, loads the customer and address from orders_pending, shows the items and categories, and
    ''' takes a fresh uniqueID for this terminal.
    ''' </summary>
    Private Sub btnEditDine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditDine.Click
        editOrder = True
        btnCheckout.Visible = False
        btnSaveOrder.Visible = True
        method = "D"
        ' This placeholder is overwritten two lines below by customer_id from orders_pending.
        customerID = 1
        orderID = dgvDineIn.SelectedRows(0).Cells(0).Value
        ' Column 1 of the grid holds the invoice id that the edit will save against.
        editInvoiceID = dgvDineIn.SelectedRows(0).Cells(1).Value
        SQL = "SELECT customer_id, address_id FROM orders_pending WHERE id = " & orderID
        customerID = Query.SelectInteger(SQL, 0)
        addressID = Query.SelectInteger(SQL, 1)
        ShowItems(dgvCart, orderID, False, False)
        pnlOrder.Visible = True
        btnCurrentOrder.Visible = False
        pnlCart.Visible = True
        pnlCartReset()

        catNum = 1
        PopulateCategory()
        pnlDineIn.Visible = False

        ' This is fetched last, after the cart and categories are shown.
        uniqueID = Order.GetUniqueID(My.Settings.terminal)
    End Sub

    ''' <summary>
    ''' Scrolls the grid up by one row. At the top the index would become -1, and the DataGridView
    ''' rejects that with an exception, which the empty Catch ignores.
    ''' </summary>
    Private Sub Button217_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button217.Click        '3rd column cmdUP
        Try
            dgvDineIn.FirstDisplayedScrollingRowIndex = dgvDineIn.FirstDisplayedScrollingRowIndex - 1
        Catch
            'nothing
        End Try
    End Sub

    ''' <summary>
    ''' Scrolls the grid down by one row. Past the last row the DataGridView throws, and the empty
    ''' Catch ignores it.
    ''' </summary>
    Private Sub Button216_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button216.Click        '3rd column cmdDN
        Try
            dgvDineIn.FirstDisplayedScrollingRowIndex = dgvDineIn.FirstDisplayedScrollingRowIndex + 1
        Catch
            'nothing
        End Try
    End Sub

    ''' <summary>
    ''' On each tick, first refreshes the idle flag. When the terminal is idle and the order method
    ''' is L or B with kitchen_selection "A", the open order is sent to the kitchen before sign-off.
    ''' Sign-off closes both main forms in dual drive-thru mode and this form otherwise.
    ''' </summary>
    Private Sub tmrSignOff_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrSignOff.Tick
        subDetectIdle()
        If mbIsIdle Then
            If method = "L" Or method = "B" Then
                If My.Settings.kitchen_selection = "A" Then
                    Dim requiredMessage As String = CheckRequired(False)
                    ' If required selections are missing, sign-off is skipped. The timer is
                    ' stopped while the message is open, so no tick opens another one over it,
                    ' and started again once it closes, so the next idle tick shows it again.
                    If requiredMessage <> "" Then
                        tmrSignOff.Enabled = False
                        mbIsIdle = False
                        Dim formDialog As New frmDialog(requiredMessage)
                        Try
                            formDialog.ShowDialog()
                        Finally
                            formDialog.Dispose()
                        End Try
                        tmrSignOff.Enabled = True
                        Exit Sub
                    End If
                    ' Sends the current order to the kitchen only after CheckRequired returns an
                    ' empty message.
                    SendKitchen(orderID, "")
                End If
            End If
            ' The timer is stopped and the flag cleared before the forms are disposed, so no
            ' further tick runs against a closed form.
            tmrSignOff.Enabled = False
            mbIsIdle = False
            ' In dual drive-thru mode the two forms held by formLogin are closed instead of Me.
            If My.Settings.dual_drive_thru = True Then
                formLogin.mainForm.Hide()
                formLogin.mainForm.Close()
                formLogin.mainForm.Dispose()
                formLogin.mainForm2.Hide()
                formLogin.mainForm2.Close()
                formLogin.mainForm2.Dispose()
            Else
                Hide()
                Close()
                Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps mbIsIdle up to date from the cursor alone. Keyboard input is not checked here. Any
    ''' cursor move resets the idle start time and clears the flag. Otherwise the flag turns on once
    ''' the whole seconds since the last move reach SHUT_DOWN_SECONDS.
    ''' </summary>
    Public Sub subDetectIdle()
        Dim CurPos As POINTAPI
        Dim cursorUnmoved As Boolean = True
        Dim intIdle As Integer
        CurPos.X = Cursor.Position.X
        CurPos.Y = Cursor.Position.Y
        ' MousePos holds the position seen on the previous call. It is updated here so the next
        ' call compares against the latest position.
        If MousePos.X <> CurPos.X Or MousePos.Y <> CurPos.Y Then
            cursorUnmoved = False
            MousePos.X = CurPos.X
            MousePos.Y = CurPos.Y
        End If
        If Not cursorUnmoved Then
            mdtLastKBorMouseEvent = Now
            mbIsIdle = False
        Else
            ' Once idle, the flag stays set without recounting until the cursor moves again. For
            ' example, with a 300-second limit the flag turns on at the first tick at least 300
            ' seconds after the last move.
            If Not mbIsIdle Then
                intIdle = DateDiff(DateInterval.Second, mdtLastKBorMouseEvent, Now)
                If intIdle >= SHUT_DOWN_SECONDS Then mbIsIdle = True
            End If
        End If
    End Sub

End Class
