' Handles an ordering screen's ticket paging, seat selection and editing of pending drive orders.
' Two paging handlers step through an order's tickets in sets of three. Each keeps one ticket
' fixed and fills the other display slots from the database, or with new numbers above the order's
' highest ticket. The seat handlers relabel eight seat buttons in pages of eight and record the
' chosen seat against uniqueID through Cart.ChangeSeat. The remaining handlers update the guest
' count, switch between the main forms, scroll the drive grid and load a selected pending order
' into the cart, all sharing form-level state such as orderID, uniqueID, SQL and the ticket
' variables.
Imports DPFP
Imports DPFP.Verification
Imports DPFP.Capture
Imports System.Drawing.Imaging
Imports System.Xml
Imports System.Data
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Data.SqlClient
Imports System
Imports System.String
Imports MELRATRA


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub Button82_Click_4(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button82.Click
        ' The slot now showing ticket3 is kept and excluded from the query below, so only the
        ' other three slots page.
        bigTicket = ticket3
        ' An empty set box counts as the first set. The text is multiplied later, so it must hold
        ' a number.
        If txtTicketSet.Text = "" Then txtTicketSet.Text = 0
        SQL = "SELECT null FROM orders_tickets WHERE order_id = " & orderID & " AND ticket IN (" & ticket2 & "," & ticket3 & "," & ticket4 & ")"
        ' If none of the three shown tickets exists for this order there is nothing to page from,
        ' so the handler stops without touching the slots.
        If Query.NumRows(SQL) = 0 Then
            Exit Sub
        End If
        Dim start As Integer = 0
        Dim ending As Integer
        ' Number of rows to skip: set n skips 3n rows. For example, set 2 skips 6 rows and fills
        ' the slots from rows 7, 8 and 9.
        ending = 3 * txtTicketSet.Text
        ' Cleared so that any slot the reader does not fill compares equal to 0 in the checks
        ' after the query.
        ticket2 = Nothing
        ticket3 = Nothing
        ticket4 = Nothing
        ' Sorting by paid before ticket puts unpaid ('N') tickets ahead of paid ('Y') ones under
        ' an ordinary collation, then orders each group by number.
        SQL = "SELECT ticket FROM orders_tickets WHERE order_id = " & orderID & " AND ticket NOT IN (" & bigTicket & ") order by paid, ticket"
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read
                start = start + 1
                ' Rows up to the skip count are passed over. The next three rows go to ticket2,
                ' ticket3 and ticket4, and any later rows are read but ignored.
                If start > ending Then
                    Select Case start - ending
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
        Catch ex As Exception
            ' A failure is logged with the failing SQL and not rethrown, so the fallback below
            ' still runs with whatever slots were already filled.
            ErrorLog.AppEventLog(ex, SQL)
        Finally
            myConn.Dispose()
        End Try
        ' Empty slots get consecutive numbers just above the order's highest ticket. With a
        ' highest ticket of 5 and only ticket2 filled, ticket3 becomes 6 and ticket4 becomes 7.
        ' With no rows at all, the slots become 6, 7 and 8.
        If ticket2 = 0 Then
            SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
            ticket2 = Query.SelectInteger(SQL, 0)
            ticket2 = ticket2 + 1
            ticket3 = ticket2 + 1
            ticket4 = ticket2 + 2
        End If
        If ticket3 = 0 Then
            SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
            ticket3 = Query.SelectInteger(SQL, 0)
            ticket3 = ticket3 + 1
            ticket4 = ticket3 + 1
        End If
        If ticket4 = 0 Then
            SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
            ticket4 = Query.SelectInteger(SQL, 0)
            ticket4 = ticket4 + 1
        End If
        ' Called last so it sees the final slot values.
        PopulateTickets()

    End Sub
    Private Sub Button85_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button85.Click
        ' Same paging as the handler above, except that the slot holding ticket4 is the one kept
        ' fixed and excluded from the query.
        bigTicket = ticket4
        If txtTicketSet.Text = "" Then txtTicketSet.Text = 0
        SQL = "SELECT null FROM orders_tickets WHERE order_id = " & orderID & " AND ticket IN (" & ticket2 & "," & ticket3 & "," & ticket4 & ")"
        If Query.NumRows(SQL) = 0 Then
            Exit Sub
        End If
        Dim start As Integer = 0
        Dim ending As Integer
        ending = 3 * txtTicketSet.Text
        ticket2 = Nothing
        ticket3 = Nothing
        ticket4 = Nothing
        SQL = "SELECT ticket FROM orders_tickets WHERE order_id = " & orderID & " AND ticket NOT IN (" & bigTicket & ") order by paid, ticket"
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read
                start = start + 1
                If start > ending Then
                    Select Case start - ending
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
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, SQL)
        Finally
            myConn.Dispose()
        End Try
        If ticket2 = 0 Then
            SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
            ticket2 = Query.SelectInteger(SQL, 0)
            ticket2 = ticket2 + 1
            ticket3 = ticket2 + 1
            ticket4 = ticket2 + 2
        End If
        If ticket3 = 0 Then
            SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
            ticket3 = Query.SelectInteger(SQL, 0)
            ticket3 = ticket3 + 1
            ticket4 = ticket3 + 1
        End If
        If ticket4 = 0 Then
            SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
            ticket4 = Query.SelectInteger(SQL, 0)
            ticket4 = ticket4 + 1
        End If
        PopulateTickets()

    End Sub

    Private Sub btnSeat_Click(sender As System.Object, e As System.EventArgs) Handles btnSeat1.Click, btnSeat2.Click, btnSeat3.Click, btnSeat7.Click, btnSeat6.Click, btnSeat8.Click, btnSeat5.Click, btnSeat4.Click
        ' Choosing a single seat leaves the all-seats view before the buttons and the cart are
        ' refreshed.
        showAllSeats = False
        btnSeat.Text = CType(sender, Button).Text
        ' The button's caption is the seat number, so paging the captions changes which seat each
        ' button assigns.
        Cart.ChangeSeat(uniqueID, CType(sender, Button).Text)
        btnShowSeat.Text = "Seat #" + CType(sender, Button).Text
        UpdateSeatButtons()
        ShowItems(dgvCart, orderID, False, False)
    End Sub

    Private Sub btnSeat10_Click(sender As System.Object, e As System.EventArgs) Handles btnSeatNext.Click
        ' Adding a number to a caption is numeric addition, so a page showing 1 to 8 becomes 9 to
        ' 16.
        btnSeat1.Text = btnSeat1.Text + 8
        btnSeat2.Text = btnSeat2.Text + 8
        btnSeat3.Text = btnSeat3.Text + 8
        btnSeat4.Text = btnSeat4.Text + 8
        btnSeat5.Text = btnSeat5.Text + 8
        btnSeat6.Text = btnSeat6.Text + 8
        btnSeat7.Text = btnSeat7.Text + 8
        btnSeat8.Text = btnSeat8.Text + 8
        ' Once past the first page, the back button pages back instead of showing all seats.
        btnSeatBack.Text = "<"
        UpdateSeatButtons()
    End Sub

    Private Sub btnSeatBack_Click(sender As System.Object, e As System.EventArgs) Handles btnSeatBack.Click
        ' The back button has two roles. While its caption is not All it pages down by eight;
        ' otherwise it switches the cart to show every seat.
        If btnSeatBack.Text <> "All" Then
            btnSeat1.Text = btnSeat1.Text - 8
            btnSeat2.Text = btnSeat2.Text - 8
            btnSeat3.Text = btnSeat3.Text - 8
            btnSeat4.Text = btnSeat4.Text - 8
            btnSeat5.Text = btnSeat5.Text - 8
            btnSeat6.Text = btnSeat6.Text - 8
            btnSeat7.Text = btnSeat7.Text - 8
            btnSeat8.Text = btnSeat8.Text - 8
            ' Back on the first page (captions 1 to 8) the button turns into All, so the next
            ' press shows all seats instead of paging below seat 1.
            If btnSeat1.Text = 1 Then btnSeatBack.Text = "All"
            UpdateSeatButtons()
        Else
            showAllSeats = True
            UpdateSeatButtons()
            ShowItems(dgvCart, orderID, False, False)
        End If

    End Sub

    Private Sub GroupBox9_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox9.Enter

    End Sub


    Private Sub lblOrderInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblOrderInfo.Click
        ' Cleared first because the number pad writes into this box, and the guest count is read
        ' back from it after the dialog closes.
        txtAmount.Text = ""
        Using form As New frmNumPad("Enter # of Guests", False, False)
            form.textBox = txtAmount
            If form.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim guests As Integer
                ' Non-numeric input leaves the table unchanged, but the order info is still
                ' refreshed whenever the dialog returns OK.
                If Integer.TryParse(txtAmount.Text, guests) Then
                    SQL = "UPDATE tables_info SET numGuests = " & guests & " WHERE table_id = " & tableID
                    Query.NonQuery(SQL)
                End If
                ShowOrderInfo()
            End If
        End Using

    End Sub

    Private Sub btnPendingDrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPendingDrive.Click
        ' Reloads the pending list on the second main form before showing its panel, so the list
        ' is current when it appears.
        formLogin.mainForm2.PopulateDrive()
        formLogin.mainForm2.pnlDrivePending.Visible = True
        formLogin.mainForm2.pnlDrivePending.BringToFront()
        formLogin.mainForm2.BringToFront()
    End Sub

    Private Sub Button78_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrderScreen.Click
        formLogin.mainForm.BringToFront()
    End Sub

    Private Sub lblTraining2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button111_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button111.Click
        Try
            ' Scrolls the drive grid up one row. The empty Catch ignores the out-of-range error
            ' raised when the grid is already at its top row.
            dgvDrive.FirstDisplayedScrollingRowIndex = dgvDrive.FirstDisplayedScrollingRowIndex - 1
        Catch
        End Try
    End Sub

    Private Sub Button105_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button105.Click
        Try
            ' Scrolls down one row. The error raised past the last row is ignored in the same way.
            dgvDrive.FirstDisplayedScrollingRowIndex = dgvDrive.FirstDisplayedScrollingRowIndex + 1
        Catch
        End Try

    End Sub

    Private Sub btnDriveEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDriveEdit.Click
        editOrder = True
        btnCheckout.Visible = True
        btnSaveOrder.Visible = True
        method = "U"
        ' The order is taken from the first cell of the selected drive row, so a row must be
        ' selected before this button is used.
        orderID = dgvDrive.SelectedRows(0).Cells(0).Value
        Cart.UpdateTickets(orderID)

        ' Resumes on the lowest-numbered unpaid ticket when one exists.
        SQL = "SELECT TOP 1 ticket FROM orders_tickets WHERE paid = '" & "N" & "' AND order_id = " & orderID & " ORDER BY ticket "
        If Query.NumRows(SQL) > 0 Then
            ticketID = Query.SelectInteger(SQL, 0)
        Else
            ' With no unpaid ticket, counts up from 1 past each paid ticket number until a free
            ' number is found. Paid tickets 1 and 2 give ticket 3; paid tickets 1 and 3 give
            ' ticket 2.
            ticketID = 1
            Dim x As Integer = 0
            While x <> 1
                SQL = "SELECT null FROM orders_tickets WHERE paid = '" & "Y" & "' AND ticket = " & ticketID & " AND order_id = " & orderID
                If Query.NumRows(SQL) > 0 Then
                    ticketID = ticketID + 1
                Else
                    x = 1
                End If

            End While

        End If


        btnTIcket.Text = ticketID
        btnTicketShow.Text = "Ticket #" & ticketID
        pnlOrder.Visible = True
        btnCurrentOrder.Visible = False
        pnlCart.Visible = True
        pnlCartReset()
        catNum = 1
        PopulateCategory()
        pnlDrivePending.Visible = False
        ' One query supplies both values: column 0 is the customer and column 1 the address of the
        ' pending order.
        SQL = "SELECT customer_id, address_id FROM orders_pending WHERE id = " & orderID
        customerID = Query.SelectInteger(SQL, 0)
        addressID = Query.SelectInteger(SQL, 1)
        ' uniqueID is derived from the terminal setting and is the key that later seat changes
        ' pass to Cart.ChangeSeat.
        uniqueID = Order.GetUniqueID(My.Settings.terminal)
        ShowItems(dgvCart, orderID, False, False)

    End Sub
End Class
