' Runs the seat and ticket panels of the order screen. It colours the eight seat buttons by
' whether pending_order holds rows for that seat, and moves flagged lines onto one of four
' tickets. It also scrolls and prints each ticket, and opens checkout for a ticket once a till or
' bank check passes. Every handler reads shared form state: orderID, the four ticket numbers
' (bigTicket, ticket2 to ticket4), method, userID, tableID and chars. Each one reuses the shared
' SQL field as a scratch string just before its Query call. Seat colours are stored only as Tag
' strings, and applyTheme runs over pnlSeats after all of them are set.
Imports MELRATRA

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Variables"

    '==SQL QUERIES ========================================================================================

    '==CURRENT ORDER VARIABLES==============================================================================

    Public Sub UpdateSeatButtons()

        ' The selected seat (the one whose text matches btnSeat) is blue only while showAllSeats
        ' is off. When it is on, every seat, the selected one included, is coloured from its rows.
        ' For example, btnSeat showing 3 with showAllSeats False makes btnSeat3 blue and sends the
        ' other seven to the query branch.
        If btnSeat1.Text = btnSeat.Text And Not showAllSeats Then
            btnSeat1.Tag = "btnColorBlue"
        Else
            ' The seat number comes straight from the button text, and the order id is
            ' concatenated unquoted. Any pending row for this order on this seat gives green. Zero
            ' rows gives orange, so an empty seat is still shown and never left untagged.
            SQL = "SELECT null FROM pending_order WHERE id = " & orderID & " AND seat = " & btnSeat1.Text
            If Query.NumRows(SQL) > 0 Then
                btnSeat1.Tag = "btnColorGreen"
            Else
                btnSeat1.Tag = "btnColorOrange"
            End If
        End If


        ' Same rule as seat 1, applied to the second button. Each seat runs its own query, so up
        ' to eight round trips happen per call.
        If btnSeat2.Text = btnSeat.Text And Not showAllSeats Then
            btnSeat2.Tag = "btnColorBlue"
        Else
            SQL = "SELECT null FROM pending_order WHERE id = " & orderID & " AND seat = " & btnSeat2.Text
            If Query.NumRows(SQL) > 0 Then
                btnSeat2.Tag = "btnColorGreen"
            Else
                btnSeat2.Tag = "btnColorOrange"
            End If
        End If

        ' Same seat rule for the third button.
        If btnSeat3.Text = btnSeat.Text And Not showAllSeats Then
            btnSeat3.Tag = "btnColorBlue"
        Else
            SQL = "SELECT null FROM pending_order WHERE id = " & orderID & " AND seat = " & btnSeat3.Text
            If Query.NumRows(SQL) > 0 Then
                btnSeat3.Tag = "btnColorGreen"
            Else
                btnSeat3.Tag = "btnColorOrange"
            End If
        End If

        ' Same seat rule for the fourth button.
        If btnSeat4.Text = btnSeat.Text And Not showAllSeats Then
            btnSeat4.Tag = "btnColorBlue"
        Else
            SQL = "SELECT null FROM pending_order WHERE id = " & orderID & " AND seat = " & btnSeat4.Text
            If Query.NumRows(SQL) > 0 Then
                btnSeat4.Tag = "btnColorGreen"
            Else
                btnSeat4.Tag = "btnColorOrange"
            End If
        End If

        ' Same seat rule for the fifth button.
        If btnSeat5.Text = btnSeat.Text And Not showAllSeats Then
            btnSeat5.Tag = "btnColorBlue"
        Else
            SQL = "SELECT null FROM pending_order WHERE id = " & orderID & " AND seat = " & btnSeat5.Text
            If Query.NumRows(SQL) > 0 Then
                btnSeat5.Tag = "btnColorGreen"
            Else
                btnSeat5.Tag = "btnColorOrange"
            End If
        End If

        ' Same seat rule for the sixth button.
        If btnSeat6.Text = btnSeat.Text And Not showAllSeats Then
            btnSeat6.Tag = "btnColorBlue"
        Else
            SQL = "SELECT null FROM pending_order WHERE id = " & orderID & " AND seat = " & btnSeat6.Text
            If Query.NumRows(SQL) > 0 Then
                btnSeat6.Tag = "btnColorGreen"
            Else
                btnSeat6.Tag = "btnColorOrange"
            End If
        End If

        ' Same seat rule for the seventh button.
        If btnSeat7.Text = btnSeat.Text And Not showAllSeats Then
            btnSeat7.Tag = "btnColorBlue"
        Else
            SQL = "SELECT null FROM pending_order WHERE id = " & orderID & " AND seat = " & btnSeat7.Text
            If Query.NumRows(SQL) > 0 Then
                btnSeat7.Tag = "btnColorGreen"
            Else
                btnSeat7.Tag = "btnColorOrange"
            End If
        End If

        ' Same seat rule for the eighth and last seat button.
        If btnSeat8.Text = btnSeat.Text And Not showAllSeats Then
            btnSeat8.Tag = "btnColorBlue"
        Else
            SQL = "SELECT null FROM pending_order WHERE id = " & orderID & " AND seat = " & btnSeat8.Text
            If Query.NumRows(SQL) > 0 Then
                btnSeat8.Tag = "btnColorGreen"
            Else
                btnSeat8.Tag = "btnColorOrange"
            End If
        End If

        ' The back button's colour mirrors the showAllSeats toggle: blue while all seats are
        ' shown, orange otherwise.
        If showAllSeats Then
            btnSeatBack.Tag = "btnColorBlue"
        Else
            btnSeatBack.Tag = "btnColorOrange"
        End If

        ' Runs last so that the theme pass over the pnlSeats controls sees every Tag assigned
        ' above. Setting a Tag after this call would not be picked up until the next
        ' UpdateSeatButtons.
        frmLogin.applyTheme(pnlSeats.Controls)

    End Sub

#End Region

#Region "Tickets"
    ''' <summary>
    ''' Moves every line of this order flagged to_transfer = 'Y' onto bigTicket. The order of the
    ''' two updates matters: if the flag reset ran first, the move would match no rows. The reset
    ''' clears the flag on all lines of the order, not only the moved ones, and PopulateTickets then
    ''' reloads the grids to show the new assignment.
    ''' </summary>
    Private Sub Button76_Click_1(sender As System.Object, e As System.EventArgs) Handles btnTicket1.Click
        SQL = "UPDATE pending_order SET ticket = " & bigTicket & " WHERE id = " & orderID & " AND to_transfer = 'Y'"
        Query.NonQuery(SQL)
        SQL = "UPDATE pending_order SET to_transfer = 'N' WHERE id = " & orderID
        Query.NonQuery(SQL)
        PopulateTickets()
    End Sub

    ''' <summary>
    ''' Same two-step move as the first ticket button, targeting ticket2. The flag reset still
    ''' follows the move, and the grids are refreshed afterwards.
    ''' </summary>
    Private Sub Button78_Click_1(sender As System.Object, e As System.EventArgs) Handles btnTicket2.Click
        SQL = "UPDATE pending_order SET ticket = " & ticket2 & " WHERE id = " & orderID & " AND to_transfer = 'Y'"
        Query.NonQuery(SQL)
        SQL = "UPDATE pending_order SET to_transfer = 'N' WHERE id = " & orderID
        Query.NonQuery(SQL)
        PopulateTickets()
    End Sub

    ''' <summary>
    ''' Same two-step move, targeting ticket3.
    ''' </summary>
    Private Sub Button82_Click_3(sender As System.Object, e As System.EventArgs) Handles btnTicket3.Click
        SQL = "UPDATE pending_order SET ticket = " & ticket3 & " WHERE id = " & orderID & " AND to_transfer = 'Y'"
        Query.NonQuery(SQL)
        SQL = "UPDATE pending_order SET to_transfer = 'N' WHERE id = " & orderID
        Query.NonQuery(SQL)
        PopulateTickets()
    End Sub

    ''' <summary>
    ''' Same two-step move, targeting ticket4.
    ''' </summary>
    Private Sub Button85_Click_2(sender As System.Object, e As System.EventArgs) Handles btnTicket4.Click
        SQL = "UPDATE pending_order SET ticket = " & ticket4 & " WHERE id = " & orderID & " AND to_transfer = 'Y'"
        Query.NonQuery(SQL)
        SQL = "UPDATE pending_order SET to_transfer = 'N' WHERE id = " & orderID
        Query.NonQuery(SQL)
        PopulateTickets()
    End Sub

#End Region

#Region "Ticket Scroll"

    ''' <summary>
    ''' Scrolls the first ticket grid back so that row 0 is the first displayed row.
    ''' </summary>
    Private Sub btnBottom1_Click(sender As System.Object, e As System.EventArgs) Handles btnBottom1.Click
        dgvTicket1.FirstDisplayedScrollingRowIndex = 0
    End Sub

    ''' <summary>
    ''' Scrolls toward the end of the first grid. With 25 rows, lastLine is 6, so rows 6 to 24 (19
    ''' rows) remain from the first displayed row on. With 19 rows or fewer, lastLine is 0 or less
    ''' and the grid is left where it is, which avoids a negative index.
    ''' </summary>
    Private Sub btnTop1_Click(sender As System.Object, e As System.EventArgs) Handles btnTop1.Click
        Dim lastLine As Integer
        lastLine = dgvTicket1.Rows.Count - 19
        If lastLine > 0 Then
            dgvTicket1.FirstDisplayedScrollingRowIndex = lastLine
        End If
    End Sub

    ''' <summary>
    ''' Same end-scroll arithmetic as the first grid, for dgvTicket2.
    ''' </summary>
    Private Sub btnTop2_Click(sender As System.Object, e As System.EventArgs) Handles btnTop2.Click
        Dim lastLine As Integer
        lastLine = dgvTicket2.Rows.Count - 19
        If lastLine > 0 Then
            dgvTicket2.FirstDisplayedScrollingRowIndex = lastLine
        End If
    End Sub

    ''' <summary>
    ''' Same end-scroll arithmetic, for dgvTicket3.
    ''' </summary>
    Private Sub btnTop3_Click(sender As System.Object, e As System.EventArgs) Handles btnTop3.Click
        Dim lastLine As Integer
        lastLine = dgvTicket3.Rows.Count - 19
        If lastLine > 0 Then
            dgvTicket3.FirstDisplayedScrollingRowIndex = lastLine
        End If
    End Sub

    ''' <summary>
    ''' Same end-scroll arithmetic, for dgvTicket4.
    ''' </summary>
    Private Sub btnTop4_Click(sender As System.Object, e As System.EventArgs) Handles btnTop4.Click
        Dim lastLine As Integer
        lastLine = dgvTicket4.Rows.Count - 19
        If lastLine > 0 Then
            dgvTicket4.FirstDisplayedScrollingRowIndex = lastLine
        End If
    End Sub

    ''' <summary>
    ''' Returns the fourth grid to row 0.
    ''' </summary>
    Private Sub btnBottom4_Click(sender As System.Object, e As System.EventArgs) Handles btnBottom4.Click
        dgvTicket4.FirstDisplayedScrollingRowIndex = 0
    End Sub

    ''' <summary>
    ''' Returns the third grid to row 0.
    ''' </summary>
    Private Sub btnBottom3_Click(sender As System.Object, e As System.EventArgs) Handles btnBottom3.Click
        dgvTicket3.FirstDisplayedScrollingRowIndex = 0
    End Sub

    ''' <summary>
    ''' Returns the second grid to row 0.
    ''' </summary>
    Private Sub btnBottom2_Click(sender As System.Object, e As System.EventArgs) Handles btnBottom2.Click
        dgvTicket2.FirstDisplayedScrollingRowIndex = 0
    End Sub

    ''' <summary>
    ''' Moves the first displayed row forward by one. The guard keeps the new index below
    ''' Rows.Count. For example, at index 4 of a 5-row grid, 5 is not less than 5, so nothing
    ''' changes.
    ''' </summary>
    Private Sub btnUp1_Click(sender As System.Object, e As System.EventArgs) Handles btnUp1.Click
        Dim line1 As Integer
        line1 = dgvTicket1.FirstDisplayedScrollingRowIndex
        If line1 + 1 < dgvTicket1.Rows.Count Then dgvTicket1.FirstDisplayedScrollingRowIndex = line1 + 1
    End Sub

    ''' <summary>
    ''' Same one-row forward step with upper bound, for dgvTicket2.
    ''' </summary>
    Private Sub btnUp2_Click(sender As System.Object, e As System.EventArgs) Handles btnUp2.Click
        Dim line2 As Integer
        line2 = dgvTicket2.FirstDisplayedScrollingRowIndex
        If line2 + 1 < dgvTicket2.Rows.Count Then dgvTicket2.FirstDisplayedScrollingRowIndex = line2 + 1
    End Sub

    ''' <summary>
    ''' Same one-row forward step with upper bound, for dgvTicket3.
    ''' </summary>
    Private Sub btnUp3_Click(sender As System.Object, e As System.EventArgs) Handles btnUp3.Click
        Dim line3 As Integer
        line3 = dgvTicket3.FirstDisplayedScrollingRowIndex
        If line3 + 1 < dgvTicket3.Rows.Count Then dgvTicket3.FirstDisplayedScrollingRowIndex = line3 + 1
    End Sub

    ''' <summary>
    ''' Same one-row forward step with upper bound, for dgvTicket4.
    ''' </summary>
    Private Sub btnUp4_Click(sender As System.Object, e As System.EventArgs) Handles btnUp4.Click
        Dim line4 As Integer
        line4 = dgvTicket4.FirstDisplayedScrollingRowIndex
        If line4 + 1 < dgvTicket4.Rows.Count Then dgvTicket4.FirstDisplayedScrollingRowIndex = line4 + 1
    End Sub

    ''' <summary>
    ''' Moves the first displayed row back by one and stops at 0. At index 0 the condition fails, so
    ''' the index never goes negative.
    ''' </summary>
    Private Sub btnDown1_Click(sender As System.Object, e As System.EventArgs) Handles btnDown1.Click
        Dim line1 As Integer
        line1 = dgvTicket1.FirstDisplayedScrollingRowIndex
        If line1 > 0 Then dgvTicket1.FirstDisplayedScrollingRowIndex = line1 - 1
    End Sub

    ''' <summary>
    ''' Same one-row backward step stopping at 0, for dgvTicket2.
    ''' </summary>
    Private Sub btnDown2_Click(sender As System.Object, e As System.EventArgs) Handles btnDown2.Click
        Dim line2 As Integer
        line2 = dgvTicket2.FirstDisplayedScrollingRowIndex
        If line2 > 0 Then dgvTicket2.FirstDisplayedScrollingRowIndex = line2 - 1
    End Sub

    ''' <summary>
    ''' Same one-row backward step stopping at 0, for dgvTicket3.
    ''' </summary>
    Private Sub btnDown3_Click(sender As System.Object, e As System.EventArgs) Handles btnDown3.Click
        Dim line3 As Integer
        line3 = dgvTicket3.FirstDisplayedScrollingRowIndex
        If line3 > 0 Then dgvTicket3.FirstDisplayedScrollingRowIndex = line3 - 1
    End Sub

    ''' <summary>
    ''' Same one-row backward step stopping at 0, for dgvTicket4.
    ''' </summary>
    Private Sub btnDown4_Click(sender As System.Object, e As System.EventArgs) Handles btnDown4.Click
        Dim line4 As Integer
        line4 = dgvTicket4.FirstDisplayedScrollingRowIndex
        If line4 > 0 Then dgvTicket4.FirstDisplayedScrollingRowIndex = line4 - 1
    End Sub
#End Region

#Region "Ticket Print"

    ''' <summary>
    ''' Printing needs two inputs built in order: the ticket text from Order.CreateTicket, and the
    ''' lookup_id row that matches this order and ticket.
    ''' </summary>
    Private Sub btnPrint1_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint1.Click
        Dim header As String
        Dim lookupID

        ' The header text is built for bigTicket. It passes the line width in chars, the terminal,
        ' user and table, three literal zeros, and the gratuity_amt value read from settings_pos.
        header = Order.CreateTicket(chars, orderID, bigTicket, My.Settings.terminal, userID, tableID, 0, 0, 0, Query.GetSettingNum("gratuity_amt", "settings_pos"))

        ' Unlike the pending_order statements, this one wraps orderID and the ticket number in
        ' quotes. Its result is fetched inline and handed to Printers.Print along with the station
        ' printer, the header, the terminal, the flag "Y" and 0.
        SQL = "SELECT lookup_id FROM orders_lookup WHERE order_id = '" & orderID & "' AND ticket_id = '" & bigTicket & "'"
        lookupID = Printers.Print(My.Settings.station_printer, header, My.Settings.terminal, Query.SelectInteger(SQL, 0), "Y", 0)

    End Sub

    ''' <summary>
    ''' Same print sequence as the first ticket, built for ticket2.
    ''' </summary>
    Private Sub btnPrint2_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint2.Click
        Dim header As String
        Dim lookupID

        ' The header is built for ticket2 with the same fixed arguments as the first ticket.
        header = Order.CreateTicket(chars, orderID, ticket2, My.Settings.terminal, userID, tableID, 0, 0, 0, Query.GetSettingNum("gratuity_amt", "settings_pos"))

        ' The lookup matches this order and ticket2.
        SQL = "SELECT lookup_id FROM orders_lookup WHERE order_id = '" & orderID & "' AND ticket_id = '" & ticket2 & "'"
        lookupID = Printers.Print(My.Settings.station_printer, header, My.Settings.terminal, Query.SelectInteger(SQL, 0), "Y", 0)
    End Sub

    ''' <summary>
    ''' Same print sequence, built for ticket3.
    ''' </summary>
    Private Sub btnPrint3_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint3.Click
        Dim header As String
        Dim lookupID

        header = Order.CreateTicket(chars, orderID, ticket3, My.Settings.terminal, userID, tableID, 0, 0, 0, Query.GetSettingNum("gratuity_amt", "settings_pos"))

        ' The lookup matches this order and ticket3.
        SQL = "SELECT lookup_id FROM orders_lookup WHERE order_id = '" & orderID & "' AND ticket_id = '" & ticket3 & "'"
        lookupID = Printers.Print(My.Settings.station_printer, header, My.Settings.terminal, Query.SelectInteger(SQL, 0), "Y", 0)
    End Sub

    ''' <summary>
    ''' Same print sequence, built for ticket4.
    ''' </summary>
    Private Sub btnPrint4_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint4.Click
        Dim header As String
        Dim lookupID

        header = Order.CreateTicket(chars, orderID, ticket4, My.Settings.terminal, userID, tableID, 0, 0, 0, Query.GetSettingNum("gratuity_amt", "settings_pos"))

        ' The lookup matches this order and ticket4.
        SQL = "SELECT lookup_id FROM orders_lookup WHERE order_id = '" & orderID & "' AND ticket_id = '" & ticket4 & "'"
        lookupID = Printers.Print(My.Settings.station_printer, header, My.Settings.terminal, Query.SelectInteger(SQL, 0), "Y", 0)
    End Sub

#End Region

    ''' <summary>
    ''' Opens checkout for bigTicket. It first decides whether this user may settle here, based on
    ''' till assignment and the per-order-type bank setting.
    ''' </summary>
    Private Sub btnSettle1_Click(sender As System.Object, e As System.EventArgs) Handles btnSettle1.Click
        Dim frmCheckout As frmCheckout
        Dim bank As String
        ' Maps the order method code to a settings_pos key. Paired codes share a key: both "T" and
        ' "TP" read bank_takeout. Any unlisted code, including an empty method, falls back to
        ' bank_dinein.
        Select Case method
            Case "D"
                bank = "bank_dinein"
            Case "T", "TP"
                bank = "bank_takeout"
            Case "V", "VP"
                bank = "bank_delivery"
            Case "L"
                bank = "bank_table"
            Case "B"
                bank = "bank_bar"
            Case Else
                bank = "bank_dinein"
        End Select
        ' There are two gates. On a terminal with a till, a user for whom GetTillUser returns
        ' nonzero goes straight through, and only a zero result makes the bank setting decide. On
        ' a terminal without a till, the bank setting must be "Y" in every case. Any value other
        ' than "Y" blocks checkout.
        If My.Settings.has_till Then
            If Till.GetTillUser(userID, My.Settings.terminal) = 0 Then
                If Not Query.GetSetting(bank, "settings_pos", False, "") = "Y" Then
                    Dim prompt As New frmDialog("You are not assigned to this till and personal banks are not allowed on this order type.")
                    ' The dialog is disposed in Finally, so it is released even if ShowDialog
                    ' throws. Exit Sub then returns before any checkout form is created.
                    Try
                        prompt.ShowDialog()
                    Finally
                        prompt.Dispose()
                    End Try
                    Exit Sub
                End If
            End If
        Else
            ' With no till configured, the bank setting is the only way through.
            If Not Query.GetSetting(bank, "settings_pos", False, "") = "Y" Then
                Dim prompt As New frmDialog("Till not configured on this terminal and personal banks are not allowed on this order type.")
                Try
                    prompt.ShowDialog()
                Finally
                    prompt.Dispose()
                End Try
                Exit Sub
            End If
        End If
        ' The checkout form is created only after both gates pass. logTill is set true when either
        ' the form flag or the always_till setting is on; otherwise it is left at frmCheckout's
        ' own default.
        frmCheckout = New frmCheckout
        If logTill Or My.Settings.always_till Then frmCheckout.logTill = True
        frmCheckout._TicketID = bigTicket            ' global ticket number of current order
        frmCheckout._OrderID = orderID              ' id from pending_order
        frmCheckout._Chars = chars                 ' characters per line of printout
        frmCheckout._CustID = customerID
        frmCheckout.tableID = tableID
        frmCheckout.formMain = Me                      'instance of frmMain to pass to frmCheckout
        ' Checkout is modal, so this handler waits until it closes. Dispose in Finally releases
        ' the form on normal close or on an exception.
        Try
            frmCheckout.ShowDialog()
        Finally
            frmCheckout.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same bank mapping and till gate as the first settle button, but the ticket passed to
    ''' checkout is ticket2.
    ''' </summary>
    Private Sub btnSettle2_Click(sender As System.Object, e As System.EventArgs) Handles btnSettle2.Click
        Dim frmCheckout As frmCheckout
        Dim bank As String
        ' The code-to-key mapping, with its bank_dinein fallback, matches the first settle
        ' handler.
        Select Case method
            Case "D"
                bank = "bank_dinein"
            Case "T", "TP"
                bank = "bank_takeout"
            Case "V", "VP"
                bank = "bank_delivery"
            Case "L"
                bank = "bank_table"
            Case "B"
                bank = "bank_bar"
            Case Else
                bank = "bank_dinein"
        End Select
        ' Same two-gate till and bank check as the first settle handler.
        If My.Settings.has_till Then
            If Till.GetTillUser(userID, My.Settings.terminal) = 0 Then
                If Not Query.GetSetting(bank, "settings_pos", False, "") = "Y" Then
                    Dim prompt As New frmDialog("You are not assigned to this till and personal banks are not allowed on this order type.")
                    Try
                        prompt.ShowDialog()
                    Finally
                        prompt.Dispose()
                    End Try
                    Exit Sub
                End If
            End If
        Else
            If Not Query.GetSetting(bank, "settings_pos", False, "") = "Y" Then
                Dim prompt As New frmDialog("Till not configured on this terminal and personal banks are not allowed on this order type.")
                Try
                    prompt.ShowDialog()
                Finally
                    prompt.Dispose()
                End Try
                Exit Sub
            End If
        End If
        ' The checkout form gets ticket2 together with the shared order, customer and table
        ' context.
        frmCheckout = New frmCheckout
        If logTill Or My.Settings.always_till Then frmCheckout.logTill = True
        frmCheckout._TicketID = ticket2             ' global ticket number of current order
        frmCheckout._OrderID = orderID             ' id from pending_order
        frmCheckout._Chars = chars                ' characters per line of printout
        frmCheckout._CustID = customerID
        frmCheckout.tableID = tableID
        frmCheckout.formMain = Me                      'instance of frmMain to pass to frmCheckout
        Try
            frmCheckout.ShowDialog()
        Finally
            frmCheckout.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same settle flow as the first button, for ticket3.
    ''' </summary>
    Private Sub btnSettle3_Click(sender As System.Object, e As System.EventArgs) Handles btnSettle3.Click
        Dim frmCheckout As frmCheckout
        Dim bank As String
        Select Case method
            Case "D"
                bank = "bank_dinein"
            Case "T", "TP"
                bank = "bank_takeout"
            Case "V", "VP"
                bank = "bank_delivery"
            Case "L"
                bank = "bank_table"
            Case "B"
                bank = "bank_bar"
            Case Else
                bank = "bank_dinein"
        End Select
        ' Same two-gate till and bank check as the first settle handler.
        If My.Settings.has_till Then
            If Till.GetTillUser(userID, My.Settings.terminal) = 0 Then
                If Not Query.GetSetting(bank, "settings_pos", False, "") = "Y" Then
                    Dim prompt As New frmDialog("You are not assigned to this till and personal banks are not allowed on this order type.")
                    Try
                        prompt.ShowDialog()
                    Finally
                        prompt.Dispose()
                    End Try
                    Exit Sub
                End If
            End If
        Else
            If Not Query.GetSetting(bank, "settings_pos", False, "") = "Y" Then
                Dim prompt As New frmDialog("Till not configured on this terminal and personal banks are not allowed on this order type.")
                Try
                    prompt.ShowDialog()
                Finally
                    prompt.Dispose()
                End Try
                Exit Sub
            End If
        End If
        ' The checkout form gets ticket3 together with the shared order context.
        frmCheckout = New frmCheckout
        If logTill Or My.Settings.always_till Then frmCheckout.logTill = True
        frmCheckout._TicketID = ticket3            ' global ticket number of current order
        frmCheckout._OrderID = orderID            ' id from pending_order
        frmCheckout._Chars = chars               ' characters per line of printout
        frmCheckout._CustID = customerID
        frmCheckout.tableID = tableID
        frmCheckout.formMain = Me                      'instance of frmMain to pass to frmCheckout
        Try
            frmCheckout.ShowDialog()
        Finally
            frmCheckout.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same settle flow as the first button, for ticket4.
    ''' </summary>
    Private Sub btnSettle4_Click(sender As System.Object, e As System.EventArgs) Handles btnSettle4.Click
        Dim frmCheckout As frmCheckout
        Dim bank As String
        Select Case method
            Case "D"
                bank = "bank_dinein"
            Case "T", "TP"
                bank = "bank_takeout"
            Case "V", "VP"
                bank = "bank_delivery"
            Case "L"
                bank = "bank_table"
            Case "B"
                bank = "bank_bar"
            Case Else
                bank = "bank_dinein"
        End Select
        ' Same two-gate till and bank check as the first settle handler.
        If My.Settings.has_till Then
            If Till.GetTillUser(userID, My.Settings.terminal) = 0 Then
                If Not Query.GetSetting(bank, "settings_pos", False, "") = "Y" Then
                    Dim prompt As New frmDialog("You are not assigned to this till and personal banks are not allowed on this order type.")
                    Try
                        prompt.ShowDialog()
                    Finally
                        prompt.Dispose()
                    End Try
                    Exit Sub
                End If
            End If
        Else
            If Not Query.GetSetting(bank, "settings_pos", False, "") = "Y" Then
                Dim prompt As New frmDialog("Till not configured on this terminal and personal banks are not allowed on this order type.")
                Try
                    prompt.ShowDialog()
                Finally
                    prompt.Dispose()
                End Try
                Exit Sub
            End If
        End If
        ' The checkout form gets ticket4 together with the shared order context, and is disposed
        ' after its modal run.
        frmCheckout = New frmCheckout
        If logTill Or My.Settings.always_till Then frmCheckout.logTill = True
        frmCheckout._TicketID = ticket4         ' global ticket number of current order
        frmCheckout._OrderID = orderID         ' id from pending_order
        frmCheckout._Chars = chars            ' characters per line of printout
        frmCheckout._CustID = customerID
        frmCheckout.tableID = tableID
        frmCheckout.formMain = Me       'instance of frmMain to pass to frmCheckout
        Try
            frmCheckout.ShowDialog()
        Finally
            frmCheckout.Dispose()
        End Try
    End Sub

End Class 'frmMain
