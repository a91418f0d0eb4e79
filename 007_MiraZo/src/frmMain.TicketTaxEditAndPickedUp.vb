' Handles the ticket buttons of a split order on the main form: toggling a ticket's tax exemption,
' opening a ticket in the cart for editing, and marking a ticket as picked up. Each handler pairs
' one ticket field (bigTicket, ticket2, ticket3 or ticket4) with the shared orderID, builds
' statements in the shared SQL field and runs them through the Query helpers. The tax handlers
' keep orders_tickets.tax_exempt and the taxcode of that ticket's open pending_order lines in
' step. Pick-up flags the ticket, posts payments and tips to a till for methods "V" and "VP", and
' closes the pending order once no ticket of it is left unpicked. Handlers for the same action
' differ only in their ticket field, so a change to one belongs in its siblings too.
Imports System.Data.SqlClient
Imports System.IO.File
Imports System.Math
Imports MELRATRA

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Tickets"

    ''' <summary>
    ''' Toggles the third ticket's exemption, but only after the frmPassword dialog returns OK;
    ''' cancelling in either branch exits before any database write or button change.
    ''' </summary>
    Private Sub btnTax3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTax3.Click
        Dim ticket As Integer = ticket3
        SQL = "SELECT tax_exempt FROM orders_tickets WHERE ticket = " & ticket &
            " AND order_id = " & orderID
        ' The stored flag picks the direction: "N" makes the ticket exempt, and any other returned
        ' value takes the removal branch.
        If Query.SelectString(SQL, 0) = "N" Then
            ' Exit Sub inside the Using block still disposes the dialog before leaving.
            Using frmPass As New frmPassword("Make ticket tax exempt?", 0, "Main", "tax_exempt", True, "")
                frmPass.formMain = Me
                frmPass.formLogin = formLogin
                If frmPass.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            End Using
            SQL = "UPDATE orders_tickets SET tax_exempt = 'Y' WHERE ticket = " & ticket &
            " AND order_id = " & orderID
            Query.NonQuery(SQL)
            ' Only open lines (status 'O') of this ticket get taxcode 0, so lines in any other
            ' status keep their codes. pending_order keys the order by id, while orders_tickets
            ' uses order_id.
            SQL = "UPDATE pending_order SET taxcode = 0 WHERE ticket = " & ticket &
                  " AND id = " & orderID & " AND status = 'O'"
            Query.NonQuery(SQL)
            ' The Tag is a colour key that applyButtonTheme reads at the end of the handler: light
            ' gray after exempting, pink after removing the exemption.
            DirectCast(sender, Button).Tag = "btnColorLightGray"
        Else
            Using frmPass As New frmPassword("Remove tax exemption status from this ticket?", 0, "Main", "tax_exempt", True, "")
                frmPass.formMain = Me
                frmPass.formLogin = formLogin
                If frmPass.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            End Using
            SQL = "UPDATE orders_tickets SET tax_exempt = 'N' WHERE ticket = " & ticket &
            " AND order_id = " & orderID
            Query.NonQuery(SQL)
            ' Removing the exemption has no single value to restore, so each open line is re-read
            ' and its taxcode is taken from its menu item.
            SQL = "SELECT unique_id, itemID FROM pending_order WHERE ticket = " & ticket &
                    " AND id = " & orderID & " AND status = 'O'"
            Try
                ' The connection, command and reader are shared form fields, and only the success
                ' path closes the reader and command.
                myConn = New SqlConnection(myConnString)
                myConn.Open()
                myCommand = New SqlCommand(SQL, myConn)
                myReader = myCommand.ExecuteReader()
                Do While myReader.Read()
                    ' Example: an open line with itemID 12 whose menu_items row has taxable 1 gets
                    ' taxcode 1 from the UPDATE built next. SQL is overwritten twice per row, so
                    ' after the loop it holds the last UPDATE.
                    SQL = "SELECT taxable FROM menu_items WHERE item_id = " & myReader.GetValue(1)
                    SQL = "UPDATE pending_order SET taxcode = " & Query.SelectInteger(SQL, 0) &
                            " WHERE unique_id = " & myReader.GetValue(0)
                    Query.NonQuery(SQL)

                Loop
                myReader.Close()
                myCommand.Dispose()
                myConn.Close()
                myConn.Dispose()
            Catch ex As Exception
                ' SQL holds whichever statement was built last, so the logged text is the step
                ' that was running or the last one prepared.
                ErrorLog.AppEventLog(ex, SQL)
                myConn.Dispose()
                ' Put the ticket back to exempt so the flag and its open lines agree.
                SQL = "UPDATE orders_tickets SET tax_exempt = 'Y' WHERE ticket = " & ticket &
                " AND order_id = " & orderID
                Query.NonQuery(SQL)
                SQL = "UPDATE pending_order SET taxcode = 0 WHERE ticket = " & ticket &
                      " AND id = " & orderID & " AND status = 'O'"
                Query.NonQuery(SQL)
                Exit Sub
            End Try

            ' This Tag is set only after every open line was updated.
            DirectCast(sender, Button).Tag = "btnColorPink"
        End If
        ' Both branches reach this point after choosing a Tag; the catch path exits earlier, so a
        ' failed removal leaves the button's look as it was.
        frmLogin.applyButtonTheme(DirectCast(sender, Button))
    End Sub

    ''' <summary>
    ''' Same toggle as the third-ticket handler, applied to ticket4; keep the two bodies identical
    ''' apart from the ticket field.
    ''' </summary>
    Private Sub btnTax4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTax4.Click
        Dim ticket As Integer = ticket4
        SQL = "SELECT tax_exempt FROM orders_tickets WHERE ticket = " & ticket &
            " AND order_id = " & orderID
        If Query.SelectString(SQL, 0) = "N" Then
            Using frmPass As New frmPassword("Make ticket tax exempt?", 0, "Main", "tax_exempt", True, "")
                frmPass.formMain = Me
                frmPass.formLogin = formLogin
                If frmPass.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            End Using
            SQL = "UPDATE orders_tickets SET tax_exempt = 'Y' WHERE ticket = " & ticket &
            " AND order_id = " & orderID
            Query.NonQuery(SQL)
            SQL = "UPDATE pending_order SET taxcode = 0 WHERE ticket = " & ticket &
                  " AND id = " & orderID & " AND status = 'O'"
            Query.NonQuery(SQL)
            DirectCast(sender, Button).Tag = "btnColorLightGray"
        Else
            Using frmPass As New frmPassword("Remove tax exemption status from this ticket?", 0, "Main", "tax_exempt", True, "")
                frmPass.formMain = Me
                frmPass.formLogin = formLogin
                If frmPass.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            End Using
            SQL = "UPDATE orders_tickets SET tax_exempt = 'N' WHERE ticket = " & ticket &
            " AND order_id = " & orderID
            Query.NonQuery(SQL)
            SQL = "SELECT unique_id, itemID FROM pending_order WHERE ticket = " & ticket &
                    " AND id = " & orderID & " AND status = 'O'"
            Try
                myConn = New SqlConnection(myConnString)
                myConn.Open()
                myCommand = New SqlCommand(SQL, myConn)
                myReader = myCommand.ExecuteReader()
                Do While myReader.Read()
                    SQL = "SELECT taxable FROM menu_items WHERE item_id = " & myReader.GetValue(1)
                    SQL = "UPDATE pending_order SET taxcode = " & Query.SelectInteger(SQL, 0) &
                            " WHERE unique_id = " & myReader.GetValue(0)
                    Query.NonQuery(SQL)
                Loop
                myReader.Close()
                myCommand.Dispose()
                myConn.Close()
                myConn.Dispose()
            Catch ex As Exception
                ErrorLog.AppEventLog(ex, SQL)
                myConn.Dispose()
                ' The same rollback as in the third-ticket handler: the flag returns to 'Y' and
                ' the ticket's open lines to taxcode 0.
                SQL = "UPDATE orders_tickets SET tax_exempt = 'Y' WHERE ticket = " & ticket &
                " AND order_id = " & orderID
                Query.NonQuery(SQL)
                SQL = "UPDATE pending_order SET taxcode = 0 WHERE ticket = " & ticket &
                      " AND id = " & orderID & " AND status = 'O'"
                Query.NonQuery(SQL)
                Exit Sub
            End Try

            DirectCast(sender, Button).Tag = "btnColorPink"
        End If
        frmLogin.applyButtonTheme(DirectCast(sender, Button))
    End Sub

    ''' <summary>
    ''' Opens the first ticket (bigTicket) in the order panel so its items can be edited in the
    ''' cart.
    ''' </summary>
    Private Sub btnEditTicket1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditTicket1.Click
        ' Save and checkout are shown for every method except "L"; under "L" they keep whatever
        ' visibility they already had.
        If method <> "L" Then
            btnSaveOrder.Visible = True
            btnCheckout.Visible = True
        End If

        ' editOrder is only ever set True here, never reset, so an order with no orders_pending
        ' row keeps the previous value.
        SQL = "SELECT null FROM orders_pending WHERE id = " & orderID
        If Query.NumRows(SQL) <> 0 Then editOrder = True
        ' catNum 1 selects the first category before PopulateCategory fills the category buttons.
        catNum = 1
        PopulateCategory()
        ' ticketID is set before the cart is filled, and both captions are taken from it.
        ticketID = bigTicket
        btnTIcket.Text = ticketID
        btnTicketShow.Text = "Ticket #" & ticketID

        ShowItems(dgvCart, orderID, False, False)

        ' The panels are swapped so the order and cart panels show and the ticket panel is hidden
        ' last.
        pnlOrder.Visible = True
        btnCurrentOrder.Visible = False

        pnlCart.Visible = True
        pnlCartReset()

        pnlTickets.Visible = False
    End Sub

    ''' <summary>
    ''' Same as the first-ticket edit handler, but for ticket2.
    ''' </summary>
    Private Sub btnEditTicket2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditTicket2.Click
        If method <> "L" Then
            btnSaveOrder.Visible = True
            btnCheckout.Visible = True
        End If

        SQL = "SELECT null FROM orders_pending WHERE id = " & orderID
        If Query.NumRows(SQL) <> 0 Then editOrder = True
        catNum = 1
        PopulateCategory()
        ticketID = ticket2
        btnTIcket.Text = ticketID
        btnTicketShow.Text = "Ticket #" & ticketID

        ShowItems(dgvCart, orderID, False, False)

        pnlOrder.Visible = True
        btnCurrentOrder.Visible = False

        pnlCart.Visible = True
        pnlCartReset()

        pnlTickets.Visible = False
    End Sub

    ''' <summary>
    ''' Same as the first-ticket edit handler, but for ticket3.
    ''' </summary>
    Private Sub btnEditTicket3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditTicket3.Click
        If method <> "L" Then
            btnSaveOrder.Visible = True
            btnCheckout.Visible = True
        End If

        SQL = "SELECT null FROM orders_pending WHERE id = " & orderID
        If Query.NumRows(SQL) <> 0 Then editOrder = True
        catNum = 1
        PopulateCategory()
        ticketID = ticket3
        btnTIcket.Text = ticketID
        btnTicketShow.Text = "Ticket #" & ticketID

        ShowItems(dgvCart, orderID, False, False)

        pnlOrder.Visible = True
        btnCurrentOrder.Visible = False

        pnlCart.Visible = True
        pnlCartReset()

        pnlTickets.Visible = False
    End Sub

    ''' <summary>
    ''' Same as the first-ticket edit handler, but for ticket4.
    ''' </summary>
    Private Sub btnEditTicket4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditTicket4.Click
        If method <> "L" Then
            btnSaveOrder.Visible = True
            btnCheckout.Visible = True
        End If

        SQL = "SELECT null FROM orders_pending WHERE id = " & orderID
        If Query.NumRows(SQL) <> 0 Then editOrder = True
        catNum = 1
        PopulateCategory()
        ticketID = ticket4
        btnTIcket.Text = ticketID
        btnTicketShow.Text = "Ticket #" & ticketID

        ShowItems(dgvCart, orderID, False, False)

        pnlOrder.Visible = True
        btnCurrentOrder.Visible = False

        pnlCart.Visible = True
        pnlCartReset()

        pnlTickets.Visible = False
    End Sub


    ''' <summary>
    ''' Marks the first ticket (bigTicket) as picked up and, for "V" and "VP" orders, books its
    ''' payments and tips.
    ''' </summary>
    Private Sub Button104_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button104.Click
        ticketID = bigTicket
        ' Cart.UpdateTickets runs before the confirmation, so it happens even when the user
        ' answers anything other than Yes.
        Cart.UpdateTickets(orderID)
        Using frmConf As New frmConfirm("Mark this ticket as picked up?", False, "", "")
            If frmConf.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End Using
        ' "V" and "VP" take the till path; every other method only flags the ticket and then
        ' checks whether the takeout order is finished.
        If method = "V" Or method = "VP" Then
            SQL = "UPDATE orders_tickets SET picked_up = 'Y' WHERE ticket = " & ticketID &
                  " AND order_id = " & orderID
            Query.NonQuery(SQL)
            'Insert Payment into the Till
            SQL = "SELECT grand_total, invoice_id, cash_paid, credit_paid, " &
                  "check_paid, giftcard_paid, giftcert_paid, ebt_paid " &
                  "FROM orders " &
                  "WHERE order_id = " & orderID & " AND ticket = " & ticketID
            ' The same orders query is rerun for each value: column 1 is invoice_id, and columns 2
            ' to 7 pass cash, credit, check, gift card, gift certificate and EBT amounts to the
            ' till calls; grand_total in column 0 is never read.
            Dim invoiceID As String = Query.SelectString(SQL, 1)
            Dim till_user = userID
            ' With the driver_banks setting at "Y", payments and tips are credited to the
            ' driver_id found in orders_delivery instead of the logged-in userID.
            If Query.GetSetting("driver_banks", "settings_pos", False, "") = "Y" Then
                till_user = Query.SelectInteger("SELECT driver_id FROM orders_delivery WHERE invoice_id = '" & orderID & "'", 0)
            End If
            Dim tillNum As Integer = Till.GetTillUser(till_user, My.Settings.terminal)
            ' The numbered till is used only when one is found (nonzero) and driver banks are off.
            ' Example: driver_banks "Y" always goes to AddEmployeeTill, even with tillNum 5.
            If tillNum <> 0 And Query.GetSetting("driver_banks", "settings_pos", False, "") <> "Y" Then
                Dim till_restart As Boolean = False
                Till.AddTill(tillNum, My.Settings.terminal, till_user, Query.SelectDecimal(SQL, 2),
                             Query.SelectDecimal(SQL, 3), Query.SelectDecimal(SQL, 4),
                             Query.SelectDecimal(SQL, 5), Query.SelectDecimal(SQL, 6),
                             Query.SelectDecimal(SQL, 7), Query.SelectInteger(SQL, 1),
                             orderID, ticketID)
            Else
                Till.AddEmployeeTill(My.Settings.terminal, till_user, Query.SelectDecimal(SQL, 2),
                                     Query.SelectDecimal(SQL, 3), Query.SelectDecimal(SQL, 4),
                                     Query.SelectDecimal(SQL, 5), Query.SelectDecimal(SQL, 6),
                                     Query.SelectDecimal(SQL, 7), Query.SelectInteger(SQL, 1),
                                     orderID, ticketID)
            End If
            ' Tips are summed over every credit row of the invoice and routed by the same till
            ' test as the payments.
            SQL = "SELECT SUM(tip) FROM orders_credit WHERE invoice_id = '" & invoiceID & "'"
            Dim orderTip As Decimal = Query.SelectDecimal(SQL, 0)
            If tillNum <> 0 And Query.GetSetting("driver_banks", "settings_pos", False, "") <> "Y" Then
                Till.AddTipsTill(tillNum, till_user, My.Settings.terminal, 0, orderTip, 0, 0, False, 0)
            Else
                Till.AddTipsUntilled(till_user, My.Settings.terminal, 0, orderTip, 0, 0, 0, False, 0)
            End If
            ' The credit rows are reassigned to till_user so they belong to whoever received the
            ' payments.
            SQL = "UPDATE orders_credit SET user_id = " & till_user & " WHERE invoice_id = '" & invoiceID & "'"
            Query.NonQuery(SQL)
            'End of Till Updates'

            SQL = "SELECT null FROM orders_tickets WHERE picked_up = 'N' AND order_id = " & orderID
            ' Zero unpicked tickets means this was the last one, so the pending order is closed
            ' with status 'C' and the view returns to the delivery list; otherwise only the ticket
            ' panel is refreshed.
            If Query.NumRows(SQL) = 0 Then
                SQL = "UPDATE orders_pending SET picked_up = 'Y', status = 'C' WHERE id = " & orderID
                Query.NonQuery(SQL)
                PopulateDelivery()
                pnlDelivery.Visible = True
                pnlTickets.Visible = False
            Else
                PopulateTickets()
            End If
        Else
            SQL = "UPDATE orders_tickets SET picked_up = 'Y' WHERE ticket = " & ticketID &
                  " AND order_id = " & orderID
            Query.NonQuery(SQL)
            SQL = "SELECT null FROM orders_tickets WHERE picked_up = 'N' AND order_id = " & orderID
            ' On this path finishing the last ticket sets picked_up alone; status is left as it
            ' was and the takeout list is shown.
            If Query.NumRows(SQL) = 0 Then
                SQL = "UPDATE orders_pending SET picked_up = 'Y' WHERE id = " & orderID
                Query.NonQuery(SQL)
                PopulateTakeout()
                pnlTakeoutPending.Visible = True
                pnlTickets.Visible = False
            Else
                PopulateTickets()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the first-ticket pick-up handler, but for ticket2; keep both bodies identical
    ''' apart from the ticket field.
    ''' </summary>
    Private Sub Button106_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button106.Click
        ticketID = ticket2
        Cart.UpdateTickets(orderID)
        Using frmConf As New frmConfirm("Mark this ticket as picked up?", False, "", "")
            If frmConf.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End Using
        If method = "V" Or method = "VP" Then
            SQL = "UPDATE orders_tickets SET picked_up = 'Y' WHERE ticket = " & ticketID &
                  " AND order_id = " & orderID
            Query.NonQuery(SQL)
            'Insert Payment into the Till
            SQL = "SELECT grand_total, invoice_id, cash_paid, credit_paid, " &
                  "check_paid, giftcard_paid, giftcert_paid, ebt_paid " &
                  "FROM orders " &
                  "WHERE order_id = " & orderID & " AND ticket = " & ticketID
            Dim invoiceID As String = Query.SelectString(SQL, 1)
            Dim till_user = userID
            If Query.GetSetting("driver_banks", "settings_pos", False, "") = "Y" Then
                ' Driver banks credit the driver from orders_delivery, exactly as in the
                ' first-ticket handler.
                till_user = Query.SelectInteger("SELECT driver_id FROM orders_delivery WHERE invoice_id = '" & orderID & "'", 0)
            End If
            Dim tillNum As Integer = Till.GetTillUser(till_user, My.Settings.terminal)
            If tillNum <> 0 And Query.GetSetting("driver_banks", "settings_pos", False, "") <> "Y" Then
                Dim till_restart As Boolean = False
                Till.AddTill(tillNum, My.Settings.terminal, till_user, Query.SelectDecimal(SQL, 2),
                             Query.SelectDecimal(SQL, 3), Query.SelectDecimal(SQL, 4),
                             Query.SelectDecimal(SQL, 5), Query.SelectDecimal(SQL, 6),
                             Query.SelectDecimal(SQL, 7), Query.SelectInteger(SQL, 1),
                             orderID, ticketID)
            Else
                Till.AddEmployeeTill(My.Settings.terminal, till_user, Query.SelectDecimal(SQL, 2),
                                     Query.SelectDecimal(SQL, 3), Query.SelectDecimal(SQL, 4),
                                     Query.SelectDecimal(SQL, 5), Query.SelectDecimal(SQL, 6),
                                     Query.SelectDecimal(SQL, 7), Query.SelectInteger(SQL, 1),
                                     orderID, ticketID)
            End If
            SQL = "SELECT SUM(tip) FROM orders_credit WHERE invoice_id = '" & invoiceID & "'"
            Dim orderTip As Decimal = Query.SelectDecimal(SQL, 0)
            If tillNum <> 0 And Query.GetSetting("driver_banks", "settings_pos", False, "") <> "Y" Then
                Till.AddTipsTill(tillNum, till_user, My.Settings.terminal, 0, orderTip, 0, 0, False, 0)
            Else
                Till.AddTipsUntilled(till_user, My.Settings.terminal, 0, orderTip, 0, 0, 0, False, 0)
            End If
            SQL = "UPDATE orders_credit SET user_id = " & till_user & " WHERE invoice_id = '" & invoiceID & "'"
            Query.NonQuery(SQL)
            'End of Till Updates'

            SQL = "SELECT null FROM orders_tickets WHERE picked_up = 'N' AND order_id = " & orderID
            ' Once no ticket of the order is left unpicked, the order closes and the view returns
            ' to the delivery list.
            If Query.NumRows(SQL) = 0 Then
                SQL = "UPDATE orders_pending SET picked_up = 'Y', status = 'C' WHERE id = " & orderID
                Query.NonQuery(SQL)
                PopulateDelivery()
                pnlDelivery.Visible = True
                pnlTickets.Visible = False
            Else
                PopulateTickets()
            End If
        Else
            SQL = "UPDATE orders_tickets SET picked_up = 'Y' WHERE ticket = " & ticketID &
                  " AND order_id = " & orderID
            Query.NonQuery(SQL)
            SQL = "SELECT null FROM orders_tickets WHERE picked_up = 'N' AND order_id = " & orderID
            ' For non-"V" methods the last pick-up only flags the pending order and returns to the
            ' takeout list.
            If Query.NumRows(SQL) = 0 Then
                SQL = "UPDATE orders_pending SET picked_up = 'Y' WHERE id = " & orderID
                Query.NonQuery(SQL)
                PopulateTakeout()
                pnlTakeoutPending.Visible = True
                pnlTickets.Visible = False
            Else
                PopulateTickets()
            End If
        End If
    End Sub


#End Region

End Class
