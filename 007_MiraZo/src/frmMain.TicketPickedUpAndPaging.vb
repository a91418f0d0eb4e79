' Drives the ticket screen of a pending order: marking the ticket in one of the visible slots as
' picked up, paging through the order's tickets three at a time, and choosing a selection method.
' On pickup for "V" and "VP" orders, the order's payment columns and summed credit tips are posted
' either to a found till or to an untilled bank. That bank belongs to the logged-on user or, with
' driver banks on, to the delivery driver. Once no ticket of the order is left unpicked, the
' pending order is marked picked up. The handlers share form state: orderID, ticketID, method, the
' slots ticket2 to ticket4, bigTicket, the page index kept in txtTicketSet, the SQL field and the
' connection fields.
Imports System.Data.SqlClient
Imports MELRATRA

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Marks the ticket in the third slot as picked up after a Yes confirmation, and for "V" and
    ''' "VP" orders also posts its payments and credit tips to a bank and reassigns its credit rows.
    ''' Other methods only update the picked-up flags. When the last unpicked ticket is done, the
    ''' view returns to the delivery or takeout list; otherwise the ticket grid is redrawn.
    ''' </summary>
    Private Sub Button108_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button108.Click
        'ticket 3 set of orders_tickets table
        ticketID = ticket3

        ' Runs before the dialog, so it happens even when the user then declines.
        Cart.UpdateTickets(orderID)

        Dim confirmationForm = New frmConfirm("Mark this ticket as picked up?", False, "", "")
        Using (confirmationForm)
            ' Any result other than Yes, including closing the dialog, leaves the ticket, tills
            ' and credit rows untouched.
            If (confirmationForm.ShowDialog() <> System.Windows.Forms.DialogResult.Yes) Then Exit Sub
        End Using

        If method = "V" Or _
       method = "VP" Then
            SQL = "UPDATE orders_tickets SET picked_up = 'Y' WHERE ticket = " & ticketID & " AND order_id = " & orderID
            Query.NonQuery(SQL)

            ' The calls below index this select by position: 1 is invoice_id and 2 to 7 are the
            ' six payment amounts passed in that order; grand_total at 0 is read by none of them.
            ' SQL must still hold this text when the till calls run.
            SQL = "SELECT grand_total, invoice_id, cash_paid, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid FROM orders WHERE order_id = " & orderID & " AND ticket = " & ticketID
            Dim invoiceID As String = Query.SelectString(SQL, 1)
            Dim payeeID As Integer = userID
            'if using driver banks, assign credit/debit to the driver's bank instead of the logged on user's bank.
            If Query.GetSetting("driver_banks", "settings_pos", False, "") = "Y" Then
                ' The order id is matched against invoice_id here, quoted as text.
                Dim driverQuery As String = "SELECT driver_id FROM orders_delivery WHERE invoice_id = '" & orderID & "'"
                payeeID = Query.SelectInteger(driverQuery, 0)
            End If
            Dim tillID As Integer = Till.GetTillUser(payeeID, My.Settings.terminal)

            ' Worked case: tillID 12 with driver banks off posts to till 12 through AddTill;
            ' tillID 0, or driver banks "Y" with any tillID, posts through AddEmployeeTill with no
            ' till id. The setting is read again at each check rather than kept in a variable.
            If tillID <> 0 And Query.GetSetting("driver_banks", "settings_pos", False, "") <> "Y" Then

                Dim hasBank As Boolean = False

                Till.AddTill(tillID, My.Settings.terminal, payeeID, Query.SelectDecimal(SQL, 2), Query.SelectDecimal(SQL, 3), Query.SelectDecimal(SQL, 4), Query.SelectDecimal(SQL, 5), Query.SelectDecimal(SQL, 6), Query.SelectDecimal(SQL, 7), Query.SelectInteger(SQL, 1), orderID, ticketID)
            Else
                Till.AddEmployeeTill(My.Settings.terminal, payeeID, Query.SelectDecimal(SQL, 2), Query.SelectDecimal(SQL, 3), Query.SelectDecimal(SQL, 4), Query.SelectDecimal(SQL, 5), Query.SelectDecimal(SQL, 6), Query.SelectDecimal(SQL, 7), Query.SelectInteger(SQL, 1), orderID, ticketID)
            End If

            '***tips till for untilled 
            Dim tip As Decimal
            ' Must come after the till calls, because it reassigns the shared SQL field that those
            ' calls read their amounts through.
            tip = SelectCreditTip(invoiceID)

            ' Same condition as the payment branch, so tips land in the same kind of bank as the
            ' payments; the tip goes in the second amount slot with the others zero.
            If tillID <> 0 And Query.GetSetting("driver_banks", "settings_pos", False, "") <> "Y" Then
                Till.AddTipsTill(tillID, payeeID, My.Settings.terminal, 0, tip, 0, 0, False, 0)
            Else
                'Untilled - Tips                                     
                Till.AddTipsUntilled(payeeID, My.Settings.terminal, 0, tip, 0, 0, 0, False, 0)
            End If

            'assign credit payment to user who picked up order
            AssignCreditUser(payeeID, invoiceID)

            ' Zero rows means no ticket of the order is still unpicked, so this was the last one.
            SQL = "SELECT null FROM orders_tickets WHERE picked_up = 'N' AND order_id = " & orderID
            If (Query.NumRows(SQL) = 0) Then
                ' This close also sets status 'C'; the branch for other methods sets only
                ' picked_up.
                SQL = "UPDATE orders_pending SET picked_up = 'Y', status = 'C' WHERE id = " & orderID
                Query.NonQuery(SQL)

                PopulateDelivery()
                pnlDelivery.Visible = True
                pnlTickets.Visible = False
            Else
                PopulateTickets()
            End If
        Else
            'not a to-go ticket
            SQL = "UPDATE orders_tickets SET picked_up = 'Y' WHERE ticket = " & ticketID & " AND order_id = " & orderID
            ' For methods other than "V" and "VP" no payments, tips or credit users are recorded
            ' on pickup.
            Query.NonQuery(SQL)

            SQL = "SELECT null FROM orders_tickets WHERE picked_up = 'N' AND order_id = " & orderID
            If (Query.NumRows(SQL) = 0) Then
                ' Unlike the "V" path, status is left as it was.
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
    ''' Same flow as Button108_Click for the ticket in the fourth slot; the two bodies are separate
    ''' copies, so a change to one does not reach the other.
    ''' </summary>
    Private Sub Button110_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button110.Click
        'ticket 4 set of orders_tickets table
        ticketID = ticket4

        Cart.UpdateTickets(orderID)

        Dim confirmationForm = New frmConfirm("Mark this ticket as picked up?", False, "", "")
        Using (confirmationForm)
            If (confirmationForm.ShowDialog() <> System.Windows.Forms.DialogResult.Yes) Then Exit Sub
        End Using

        If method = "V" Or _
        method = "VP" Then
            SQL = "UPDATE orders_tickets SET picked_up = 'Y' WHERE ticket = " & ticketID & " AND order_id = " & orderID
            Query.NonQuery(SQL)

            SQL = "SELECT grand_total, invoice_id, cash_paid, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid FROM orders WHERE order_id = " & orderID & " AND ticket = " & ticketID
            Dim invoiceID As String = Query.SelectString(SQL, 1)
            Dim payeeID As Integer = userID
            'if using driver banks, assign credit/debit to the driver's bank instead of the logged on user's bank.
            If Query.GetSetting("driver_banks", "settings_pos", False, "") = "Y" Then
                Dim driverQuery As String = "SELECT driver_id FROM orders_delivery WHERE invoice_id = '" & orderID & "'"
                payeeID = Query.SelectInteger(driverQuery, 0)
            End If
            Dim tillID As Integer = Till.GetTillUser(payeeID, My.Settings.terminal)

            If tillID <> 0 And Query.GetSetting("driver_banks", "settings_pos", False, "") <> "Y" Then

                Dim hasBank As Boolean = False

                Till.AddTill(tillID, My.Settings.terminal, payeeID, Query.SelectDecimal(SQL, 2), Query.SelectDecimal(SQL, 3), Query.SelectDecimal(SQL, 4), Query.SelectDecimal(SQL, 5), Query.SelectDecimal(SQL, 6), Query.SelectDecimal(SQL, 7), Query.SelectInteger(SQL, 1), orderID, ticketID)
            Else
                Till.AddEmployeeTill(My.Settings.terminal, payeeID, Query.SelectDecimal(SQL, 2), Query.SelectDecimal(SQL, 3), Query.SelectDecimal(SQL, 4), Query.SelectDecimal(SQL, 5), Query.SelectDecimal(SQL, 6), Query.SelectDecimal(SQL, 7), Query.SelectInteger(SQL, 1), orderID, ticketID)
            End If

            '***tips till for untilled 
            Dim tip As Decimal
            ' Stays after the till calls for the same reason as in Button108_Click: it overwrites
            ' SQL.
            tip = SelectCreditTip(invoiceID)

            If tillID <> 0 And Query.GetSetting("driver_banks", "settings_pos", False, "") <> "Y" Then
                Till.AddTipsTill(tillID, payeeID, My.Settings.terminal, 0, tip, 0, 0, False, 0)
            Else
                'Untilled - Tips                                     
                Till.AddTipsUntilled(payeeID, My.Settings.terminal, 0, tip, 0, 0, 0, False, 0)
            End If

            'assign credit payment to user who picked up order
            AssignCreditUser(payeeID, invoiceID)

            SQL = "SELECT null FROM orders_tickets WHERE picked_up = 'N' AND order_id = " & orderID
            If (Query.NumRows(SQL) = 0) Then
                SQL = "UPDATE orders_pending SET picked_up = 'Y', status = 'C' WHERE id = " & orderID
                Query.NonQuery(SQL)

                PopulateDelivery()
                pnlDelivery.Visible = True
                pnlTickets.Visible = False
            Else
                PopulateTickets()
            End If
        Else
            'not a to-go ticket
            SQL = "UPDATE orders_tickets SET picked_up = 'Y' WHERE ticket = " & ticketID & " AND order_id = " & orderID
            Query.NonQuery(SQL)

            SQL = "SELECT null FROM orders_tickets WHERE picked_up = 'N' AND order_id = " & orderID
            If (Query.NumRows(SQL) = 0) Then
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
    ''' Sums tip over every orders_credit row of the invoice. A Nothing invoiceID is sent as an
    ''' empty string. With no matching rows SUM yields DBNull, which comes back as 0. A database
    ''' error is logged with the query text and also yields 0, so callers cannot tell a failure from
    ''' a zero tip.
    ''' </summary>
    Private Function SelectCreditTip(ByVal invoiceID As String) As Decimal
        Dim tip As Decimal = 0
        ' Kept in the shared SQL field so the error log gets the text, which replaces whatever the
        ' caller left there.
        SQL = "SELECT SUM(tip) FROM orders_credit WHERE invoice_id = @invoice_id"
        Try
            Using conn As New SqlConnection(myConnString)
                conn.Open()
                Using cmd As New SqlCommand(SQL, conn)
                    cmd.Parameters.AddWithValue("@invoice_id", If(invoiceID, String.Empty))
                    Dim result As Object = cmd.ExecuteScalar()
                    If result IsNot Nothing AndAlso Not IsDBNull(result) Then tip = Convert.ToDecimal(result)
                End Using
            End Using
        Catch ex As System.Exception
            ErrorLog.AppEventLog(ex, SQL)
        End Try
        Return tip
    End Function

    ''' <summary>
    ''' Sets user_id on every orders_credit row of the invoice to payeeID, which is the driver when
    ''' driver banks are on. Errors are logged and swallowed, and the caller carries on.
    ''' </summary>
    Private Sub AssignCreditUser(ByVal payeeID As Integer, ByVal invoiceID As String)
        SQL = "UPDATE orders_credit SET user_id = @user_id WHERE invoice_id = @invoice_id"
        Try
            Using conn As New SqlConnection(myConnString)
                conn.Open()
                Using cmd As New SqlCommand(SQL, conn)
                    cmd.Parameters.AddWithValue("@user_id", payeeID)
                    cmd.Parameters.AddWithValue("@invoice_id", If(invoiceID, String.Empty))
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As System.Exception
            ErrorLog.AppEventLog(ex, SQL)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the pending_order rows flagged to_transfer = 'Y' onto a new ticket one past the
    ''' highest of the order; for example, a highest ticket of 5 gives 6. Clearing the flag has to
    ''' come second, or the first update would match nothing.
    ''' </summary>
    Private Sub Button105_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'make this ticket-to-ticket transfer a new ticket under the same pending order_id
        SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID
        Dim myNewTicketID As Integer = Query.SelectInteger(SQL, 0) + 1
        SQL = "UPDATE pending_order SET ticket = " & myNewTicketID & " WHERE id = " & orderID & " AND to_transfer = 'Y'"
        Query.NonQuery(SQL)

        SQL = "UPDATE pending_order SET to_transfer = 'N' WHERE id = " & orderID
        Query.NonQuery(SQL)

        PopulateTickets()
    End Sub

    ''' <summary>
    ''' Next page. txtTicketSet holds the zero-based page index as text, and each page fills the
    ''' slots ticket2, ticket3 and ticket4. It refuses to advance when none of the current slots is
    ''' a real ticket of the order, so paging stops after the first page made only of placeholder
    ''' numbers.
    ''' </summary>
    Private Sub Button107_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTicketsNext.Click


        Dim rowcounter As Integer = 0
        ' Empty text counts as page 0; the text arithmetic below relies on implicit conversion
        ' between string and number.
        If txtTicketSet.Text = "" Then txtTicketSet.Text = 0
        'items listed on pending orders should be greater than 0
        SQL = "SELECT null FROM orders_tickets WHERE order_id = " & orderID & " AND ticket IN (" & ticket2 & "," & ticket3 & "," & ticket4 & ")"
        If Query.NumRows(SQL) = 0 Then Exit Sub

        txtTicketSet.Text += 1

        'set max number of items to display
        Dim MaxVar = 0
        ' Rows to skip before the page starts: page 2 skips 6 rows and shows rows 7 to 9.
        MaxVar = 3 * txtTicketSet.Text

        ticket2 = 0
        ticket3 = 0
        ticket4 = 0

        ' bigTicket never appears in the slots; rows are ordered by paid first, then by ticket.
        SQL = "SELECT ticket FROM orders_tickets WHERE order_id = " & orderID & " AND ticket NOT IN (" & bigTicket & ") order by paid, ticket"

        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            ' Every row is read, but only the three right after the first MaxVar rows are kept.
            While myReader.Read
                rowcounter = rowcounter + 1
                If rowcounter > MaxVar Then
                    Select Case rowcounter - MaxVar
                        Case 1
                            ticket2 = myReader.GetValue(0)
                        Case 2
                            ticket3 = myReader.GetValue(0)
                        Case 3
                            ticket4 = myReader.GetValue(0)
                    End Select
                End If
            End While
            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
        Catch ex As System.Exception
            ErrorLog.AppEventLog(ex, SQL)
        Finally
            ' myConn is a form field shared with the other handlers and is disposed here even when
            ' the query failed.
            myConn.Dispose()
        End Try
        ' Empty slots get numbers above the current highest ticket; nothing is inserted. Example:
        ' highest ticket 7 and one row on the page gives ticket2 as that row, ticket3 8 and
        ' ticket4 9. An empty page gives 8, 9 and 10.
        If ticket2 = 0 Then
            SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
            ticket2 = Query.SelectInteger(SQL, 0) + 1
            ticket3 = ticket2 + 1
            ticket4 = ticket2 + 2
        End If
        ' Only slots still 0 are refilled, each restarting at highest + 1, so a filled ticket2
        ' keeps its value.
        If ticket3 = 0 Then
            SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
            ticket3 = Query.SelectInteger(SQL, 0) + 1
            ticket4 = ticket3 + 1
        End If
        If ticket4 = 0 Then
            SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
            ticket4 = Query.SelectInteger(SQL, 0) + 1
        End If

        PopulateTickets()

    End Sub

    ''' <summary>
    ''' Previous page: does nothing at page 0, otherwise steps back one page and refills the three
    ''' slots as the next-page handler does. It skips the check that the current slots hold real
    ''' tickets.
    ''' </summary>
    Private Sub Button109_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTicketsPrev.Click

        Dim rowcounter As Integer = 0
        If txtTicketSet.Text = "" Then txtTicketSet.Text = 0

        If txtTicketSet.Text = 0 Then
            Exit Sub
        End If

        txtTicketSet.Text -= 1
        'set max number of items to display
        Dim MaxVar = 0
        MaxVar = 3 * txtTicketSet.Text

        ticket2 = 0
        ticket3 = 0
        ticket4 = 0

        SQL = "SELECT ticket FROM orders_tickets WHERE order_id = " & orderID & " AND ticket NOT IN (" & bigTicket & ") order by paid, ticket"

        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read
                rowcounter = rowcounter + 1
                If rowcounter > MaxVar Then
                    Select Case rowcounter - MaxVar
                        Case 1
                            ticket2 = myReader.GetValue(0)
                        Case 2
                            ticket3 = myReader.GetValue(0)
                        Case 3
                            ticket4 = myReader.GetValue(0)
                    End Select
                End If
            End While
            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
        Catch ex As System.Exception
            ErrorLog.AppEventLog(ex, SQL)
        Finally
            myConn.Dispose()
        End Try
        ' Same placeholder numbering as the next-page handler.
        If ticket2 = 0 Then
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

        PopulateTickets()
    End Sub

    ''' <summary>
    ''' The three selection buttons only set selectionMethod to "Item", "Seat" or "Ticket" and leave
    ''' the rest to UpdateSelectionMethod.
    ''' </summary>
    Private Sub Button102_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMethodSel1.Click
        selectionMethod = "Item"
        UpdateSelectionMethod()
    End Sub

    Private Sub Button105_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMethodSel2.Click
        selectionMethod = "Seat"
        UpdateSelectionMethod()
    End Sub

    Private Sub Button111_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMethodSel3.Click
        selectionMethod = "Ticket"
        UpdateSelectionMethod()
    End Sub

    ''' <summary>
    ''' Makes the ticket in the first slot the bigTicket and refills the current page without moving
    ''' it. bigTicket changes before the existence check, so it sticks even when the handler leaves
    ''' early. The query excludes only the new bigTicket, so an earlier one rejoins the list. With
    ''' bigTicket 1, tickets 2 to 5 and equal paid values, page 0 then shows 1, 3 and 4.
    ''' </summary>
    Private Sub Button76_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button76.Click
        bigTicket = ticket2
        Dim rowcounter As Integer = 0
        If txtTicketSet.Text = "" Then txtTicketSet.Text = 0
        SQL = "SELECT null FROM orders_tickets WHERE order_id = " & orderID & " AND ticket IN (" & ticket2 & "," & ticket3 & "," & ticket4 & ")"
        ' Same guard as the next-page handler: stop when none of the slots is a real ticket.
        If Query.NumRows(SQL) = 0 Then Exit Sub


        'set max number of items to display
        Dim MaxVar = 0
        ' The page index is unchanged, so the same number of rows is skipped as before.
        MaxVar = 3 * txtTicketSet.Text

        ticket2 = 0
        ticket3 = 0
        ticket4 = 0

        SQL = "SELECT ticket FROM orders_tickets WHERE order_id = " & orderID & " AND ticket NOT IN (" & bigTicket & ") order by paid, ticket"

        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read
                rowcounter = rowcounter + 1
                If rowcounter > MaxVar Then
                    Select Case rowcounter - MaxVar
                        Case 1
                            ticket2 = myReader.GetValue(0)
                        Case 2
                            ticket3 = myReader.GetValue(0)
                        Case 3
                            ticket4 = myReader.GetValue(0)
                    End Select
                End If
            End While
            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
        Catch ex As System.Exception
            ErrorLog.AppEventLog(ex, SQL)
        Finally
            myConn.Dispose()
        End Try
        ' Same placeholder numbering as the paging handlers.
        If ticket2 = 0 Then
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

        PopulateTickets()
    End Sub

End Class
