' Fills the four ticket grids on the order screen from the pending order tables, one slot for each
' ticket number held in bigTicket, ticket2, ticket3 and ticket4. A slot whose number is 0 is
' treated as empty. For each filled slot it reads the ticket's items in seat order and buffers
' them in a DataTable, with a currency total that includes option prices. It then writes each item
' into the grid, followed by its sides and then its options. Along the way it themes the gratuity
' and tax buttons, decides from the till and bank settings whether the settle button shows, locks
' paid tickets and appends the filled grid to ticketList. The connection, command, reader and SQL
' text live outside the method, so the item reader is drained and closed before the side and
' option queries reuse those fields.
Imports ObtaDor
Imports GalleTia
Imports MELRATRA
Imports System.Drawing.Printing
Imports System.Xml
Imports System.Numerics
Imports System.Security.Cryptography
Imports System.Text
Imports System.IO.Path
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common

Partial Public Class frmMain
    Inherits Form

    ''' <summary>
    ''' Takes no arguments. It reads orderID, method, userID and the four slot ticket numbers from
    ''' form state, and writes to controls, to ticketList and to the shared data fields. Each filled
    ''' slot appends its grid to ticketList, and nothing here removes earlier entries.
    ''' </summary>
    Sub PopulateTickets()

        ' Read by the side and option rows of the item being drawn. Each item in the grid loop
        ' resets it before those rows are added, so child rows always carry the itemID of the item
        ' directly above them.
        Dim lastTicket As Integer
        ' Holds an item's unique_id as an Integer, not a seat number. It becomes the @uniqueID
        ' parameter for the side and option queries, and CInt throws if unique_id is not numeric.
        Dim ticketSeat As Integer

        ' Called before any ticket data is read, so the queries below see the rows that exist once
        ' it returns.
        Cart.UpdateTickets(orderID)
        ' Reads the order-wide flags only from rows that are not yet paid. The same SQL string is
        ' passed to SelectString twice, with column index 0 for grat_all and index 1 for
        ' tax_exempt_all.
        SQL = "SELECT grat_all, tax_exempt_all FROM orders_tickets WHERE order_id = " & CStr(orderID) & " AND paid = 'N'"
        ' When grat_all is 'Y', the all-tickets gratuity button is recolored light gray. Any other
        ' value leaves its Tag and look as they were, so a button grayed by an earlier call stays
        ' gray.
        If Query.SelectString(SQL, 0) = "Y" Then
            btnGratAll.Tag = "btnColorLightGray"
            frmLogin.applyButtonTheme(btnGratAll)
        End If
        ' The same one-sided rule applies to tax_exempt_all and the all-tickets no-tax button:
        ' only the 'Y' case changes anything.
        If Query.SelectString(SQL, 1) = "Y" Then
            btnNoTaxAll.Tag = "btnColorLightGray"
            frmLogin.applyButtonTheme(btnNoTaxAll)
        End If
        ' Switches the side buttons to the current-order view before any slot is filled, so they
        ' change even when every slot is empty.
        btnCurrentOrder.Visible = True
        btnManage.Visible = False
        btnBarSelectTable.Visible = False
        ' A ticket number of 0 means the first slot is unused. Its label reads '#0', its grid
        ' loses all columns and with them any rows, and settling is hidden.
        If bigTicket = 0 Then
            lblTic1.Text = "#" & CStr(bigTicket)
            dgvTicket1.Columns.Clear()
            btnSettle1.Visible = False
        Else
            ' For a real ticket the settle button starts visible. The till and bank checks further
            ' down, or an empty ticket, may hide it again; if the item query throws a
            ' SqlException, this True is what remains.
            btnSettle1.Visible = True
            dgvTicket1.Enabled = True
            btnTicket1.Enabled = True
            pnlPaid1.Visible = False
            ' Two labels carry the number: a short form such as '#12' and a long form such as
            ' 'Ticket #12' for ticket 12.
            lblTic1.Text = "#" & CStr(bigTicket)
            lblTicket1.Text = "Ticket #" & CStr(bigTicket)

            ' Items for this order and ticket, sorted by seat so that items on the same seat sit
            ' together. The seven columns are read by index below, so their order must stay as
            ' listed: 0 unique_id, 1 quantity, 2 item_name, 3 price, 4 itemID, 5 seat, 6
            ' to_transfer.
            SQL = "SELECT unique_id, quantity, item_name, price, itemID, seat, to_transfer FROM pending_order WHERE id = @orderID AND ticket = @ticket ORDER BY seat" 'retrieve recent tickets to display back for editing

            ' Dropping every column also drops the rows from a previous fill, so the grid is
            ' rebuilt from nothing on each call.
            dgvTicket1.ClearSelection()
            dgvTicket1.Columns.Clear()

            dgvTicket1.Enabled = True

            Try
                ' myConn, myCommand and myReader are not declared in this method. Each query here
                ' assigns new objects to them, which is why the order of open, read and dispose
                ' below matters.
                myConn = New SqlConnection(myConnString)
                myConn.Open()
                myCommand = New SqlCommand(SQL, myConn)
                ' orderID and the ticket number are bound as string parameters through
                ' AddWithValue, unlike the flag lookups, which build their SQL text by
                ' concatenation.
                myCommand.Parameters.AddWithValue("@orderID", CStr(orderID))
                myCommand.Parameters.AddWithValue("@ticket", CStr(bigTicket))
                myReader = myCommand.ExecuteReader
                ' HasRows is checked before any grid setup. A ticket with no items therefore gets
                ' no columns, no button theming and no paid check, and it is not added to
                ' ticketList.
                If myReader.HasRows Then
                    With dgvTicket1
                        ' The grid's Name and Tag both encode the ticket number, for example
                        ' 'dgvTicket12' and 12 for ticket 12. Code holding only the grid control
                        ' can recover the ticket from either.
                        .Name = "dgvTicket" & CStr(bigTicket)  'you will need this later
                        .AllowUserToResizeColumns = False
                        .AllowUserToResizeRows = False
                        .ReadOnly = True

                        ' Eight columns, by index: 0 unique_id, 1 an 'X' marker, 2 seat, 3
                        ' quantity, 4 name, 5 unit price, 6 line total, 7 parent itemID. The
                        ' Rows.Add calls below fill them by position, so adding or reordering a
                        ' column shifts every value.
                        .Columns.Add("id", "Unique ID")
                        ' need to add the id button column to get an id
                        .Columns.Add("image", "")
                        .Columns.Add("seat", "S")
                        .Columns.Add("qty", "#")
                        .Columns.Add("name", "Item")
                        .Columns.Add("price", "Price")
                        .Columns.Add("total", "Total")
                        .Columns.Add("itemID", "Item ID")
                        ' Seat, quantity and the hidden marker column are narrow, while price and
                        ' total get 30. Widths set on hidden columns have no visible effect.
                        .Columns(1).Width = 10
                        .Columns(2).Width = 10
                        .Columns(3).Width = 10
                        .Columns(6).Width = 30
                        .Columns(5).Width = 30
                        ' Only seat, quantity, name and total are shown. unique_id, the marker,
                        ' unit price and itemID stay in each row for code to read.
                        .Columns(1).Visible = False
                        .Columns(5).Visible = False
                        .Columns(0).Visible = False
                        ' Both money columns are right-aligned. Unit price is hidden but still
                        ' aligned, so showing it later needs no extra setup.
                        .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        .Columns(7).Visible = False

                        ' seat and quantity are now toggles
                        .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                        ' Row order carries meaning: each item is followed by its sides and then
                        ' its options. Sorting by a column would separate them from the item
                        ' above. Columns 0 and 7 keep their default sort mode.
                        .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
                        ' With row headers off, the first visible column is the seat.
                        .RowHeadersVisible = False
                        .Tag = bigTicket
                    End With

                    'check gratuity
                    SQL = "SELECT gratuity FROM orders_tickets WHERE order_id = '" & CStr(orderID) & "' AND ticket = '" & CStr(bigTicket) & "'"
                    ' Per-ticket gratuity: 'Y' paints the button orange and anything else paints
                    ' it light gray. Orange marks the flag as set, which is the reverse of the tax
                    ' button's coloring below.
                    If Query.SelectString(SQL, 0) = "Y" Then
                        btnGrat1.Tag = "btnColorOrange"
                    Else
                        btnGrat1.Tag = "btnColorLightGray"
                    End If
                    ' Applied after Tag changes, so the color name just stored there is the one
                    ' the theme sees.
                    frmLogin.applyButtonTheme(btnGrat1)

                    'check tax_exempt
                    SQL = "SELECT tax_exempt FROM orders_tickets WHERE order_id = '" & CStr(orderID) & "' AND ticket = '" & CStr(bigTicket) & "'"
                    ' Tax runs the other way round: a tax-exempt ticket gets light gray and a
                    ' taxed ticket gets pink, so pink signals that tax is charged.
                    If Query.SelectString(SQL, 0) = "Y" Then
                        btnTax1.Tag = "btnColorLightGray"
                    Else
                        btnTax1.Tag = "btnColorPink"
                    End If
                    frmLogin.applyButtonTheme(btnTax1)

                    ' With a till configured, any till user found for this user and terminal shows
                    ' the button whatever the order type. Otherwise the bank setting matching the
                    ' order's method decides. Without a till, only the bank settings apply.
                    If My.Settings.has_till = True Then
                        ' Any nonzero result from GetTillUser counts as a till being assigned;
                        ' zero falls through to the bank rules.
                        If Till.GetTillUser(userID, My.Settings.terminal) <> 0 Then
                            btnSettle1.Visible = True
                        ElseIf (Query.GetSetting("bank_table", "settings_pos", False, "") = "Y" And method = "L") Then
                            btnSettle1.Visible = True
                        ElseIf (Query.GetSetting("bank_takeout", "settings_pos", False, "") = "Y" And (method = "T" Or method = "TP")) Then
                            btnSettle1.Visible = True
                        ElseIf (Query.GetSetting("bank_delivery", "settings_pos", False, "") = "Y" And (method = "V" Or method = "VP")) Then
                            btnSettle1.Visible = True
                        ElseIf (Query.GetSetting("bank_bar", "settings_pos", False, "") = "Y" And method = "B") Then
                            btnSettle1.Visible = True
                        ElseIf (Query.GetSetting("bank_dinein", "settings_pos", False, "") = "Y" And (method = "D" Or method = "G" Or method = "U" Or method = "F")) Then
                            btnSettle1.Visible = True
                        Else
                            btnSettle1.Visible = False
                        End If
                    Else
                        ' The same bank test without the till check in front, so here no till user
                        ' can unlock settling.
                        If (Query.GetSetting("bank_table", "settings_pos", False, "") = "Y" And method = "L") Then
                            btnSettle1.Visible = True
                        ElseIf (Query.GetSetting("bank_takeout", "settings_pos", False, "") = "Y" And (method = "T" Or method = "TP")) Then
                            btnSettle1.Visible = True
                        ElseIf (Query.GetSetting("bank_delivery", "settings_pos", False, "") = "Y" And (method = "V" Or method = "VP")) Then
                            btnSettle1.Visible = True
                        ElseIf (Query.GetSetting("bank_bar", "settings_pos", False, "") = "Y" And method = "B") Then
                            btnSettle1.Visible = True
                        ElseIf (Query.GetSetting("bank_dinein", "settings_pos", False, "") = "Y" And (method = "D" Or method = "G" Or method = "U" Or method = "F")) Then
                            btnSettle1.Visible = True
                        Else
                            btnSettle1.Visible = False
                        End If
                    End If

                    'if paid disable buttons
                    SQL = "SELECT paid, picked_up FROM orders_tickets WHERE order_id = " & CStr(orderID) & " AND " &
                            "ticket = " & CStr(bigTicket)
                    ' The paid query also returns picked_up, which is read as column 1 further
                    ' down. A paid ticket locks its grid and its ticket button and shows the paid
                    ' panel.
                    If Query.SelectString(SQL, 0) = "Y" Then
                        'disable
                        dgvTicket1.Enabled = False
                        btnTicket1.Enabled = False
                        pnlPaid1.Visible = True
                        ' Pickup state is shown only for the methods 'T', 'V' and 'VP'. 'TP' is
                        ' not in this list, unlike in the bank_takeout rule above.
                        If method = "T" Or method = "V" Or method = "VP" Then
                            'checking for check box
                            If Query.SelectString(SQL, 1) = "Y" Then
                                ' btnPicked1 shows only once picked_up is 'Y'. The picked panel
                                ' itself is shown for any paid order with one of these methods.
                                btnPicked1.Visible = True
                            Else
                                btnPicked1.Visible = False
                            End If
                            pnlPicked1.Visible = True
                        End If

                    Else
                        ' An unpaid ticket only hides the paid panel; the grid and ticket button
                        ' were already enabled earlier in this branch.
                        pnlPaid1.Visible = False
                    End If

                    ' empty the buttons list at startup
                    dgvTicket1.Controls.Clear()

                    ' Items are buffered here so the item reader can be closed before the per-item
                    ' queries reuse myConn, myCommand and myReader. Columns added by name only are
                    ' string columns, so every value stored is converted to text.
                    Dim Tickets As New DataTable()
                    Tickets.Columns.Add("Unique ID")
                    ' 'remove' is never filled. The grid's marker column gets a literal 'X'
                    ' instead.
                    Tickets.Columns.Add("remove")
                    Tickets.Columns.Add("Seat")
                    Tickets.Columns.Add("QTY")
                    Tickets.Columns.Add("Item Name")
                    Tickets.Columns.Add("Price")
                    Tickets.Columns.Add("Total")
                    Tickets.Columns.Add("Item ID")
                    Tickets.Columns.Add("Transfer")

                    Dim lastSeat As String = "N"
                    Dim tempPriceOption As Decimal
                    Dim tempSQL As String
                    Dim newRow As DataRow
                    ' One pass for each pending_order row, in seat order, while the item reader is
                    ' still open.
                    While myReader.Read

                        ' Add option cost
                        tempSQL = "SELECT sum(price) AS total_price FROM pending_options WHERE unique_id = '" & myReader.GetValue(0) & "'"
                        ' Sums every pending_options price for this item, sides and options alike.
                        ' The sum goes through Query while myReader is still open.
                        tempPriceOption = Query.SelectDecimal(tempSQL, 0)
                        ' lastTicket takes the itemID column (index 4), not a ticket number. The
                        ' grid loop below sets it again from each item's own itemID, and that value
                        ' is written into column 7 of that item's side and option rows.
                        lastTicket = CInt(myReader.GetValue(4))

                        newRow = Tickets.NewRow()
                        ' The buffer columns mirror the grid layout: 0 unique_id, 2 seat, 3
                        ' quantity, 4 name, 5 unit price, 6 total, 7 itemID, 8 transfer flag.
                        ' Column 1 stays empty.
                        newRow(0) = myReader.GetValue(0)
                        newRow(2) = myReader.GetValue(5)
                        ' Quantity is read with GetDecimal, so the quantity column must be a SQL
                        ' decimal or numeric type or the read throws InvalidCastException.
                        newRow(3) = myReader.GetDecimal(1)
                        newRow(4) = myReader.GetValue(2)
                        newRow(5) = myReader.GetValue(3)
                        ' The line total is quantity times the sum of unit price and summed option
                        ' prices, formatted with the current culture's currency format. For
                        ' example, quantity 2, price 8.50 and options 1.25 give 2 * 9.75 = 19.50,
                        ' shown as $19.50 under en-US.
                        newRow(6) = Format(myReader.GetValue(1) * (myReader.GetValue(3) + tempPriceOption), "c")
                        newRow(7) = myReader.GetValue(4)
                        ' GetString requires to_transfer to be a string column with a value. A 'Y'
                        ' here later tints the item and all its child rows.
                        newRow(8) = myReader.GetString(6) 'transfer flag
                        Tickets.Rows.Add(newRow)
                    End While
                    ' The item reader and its connection are released before the grid loop,
                    ' because that loop overwrites myConn, myCommand and myReader for every item.
                    myReader.Close()
                    myCommand.Dispose()
                    myConn.Close()
                    myConn.Dispose()

                    ' i is the index of the next row Rows.Add will create. Styling therefore uses
                    ' Rows.Item(i) right after each add, before i is incremented.
                    Dim i As Integer = 0

                    ' For each buffered item, the loop adds the item row, then its sides, then its
                    ' options, keeping i in step so styles land on the right row. For example, an
                    ' item with two sides and one option fills rows 0 to 3 and leaves i at 4 for
                    ' the next item.
                    For Each newRow In Tickets.Rows

                        ticketSeat = CInt(newRow(0))
                        lastTicket = CInt(newRow(7))

                        ' Item rows supply only seven values, so hidden column 7 stays empty for
                        ' them; only side and option rows carry an itemID there. The 'X' goes into
                        ' the hidden column 1.
                        dgvTicket1.Rows.Add({CStr(newRow(0)), "X", CStr(newRow(2)), CStr(newRow(3)), CStr(newRow(4)), CStr(newRow(5)), CStr(newRow(6))})

                        ' record transfer
                        If newRow(8) = "Y" Then
                            ' A transfer-flagged item gets the theme's selected background. The
                            ' same color is applied again to each of its side and option rows
                            ' below.
                            dgvTicket1.Rows.Item(i).DefaultCellStyle.BackColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("selectedBG"))
                        End If
                        ' Advanced after styling, so i now points past the item row, where the
                        ' first side will go.
                        i += 1
                        ' Sides are pending_options rows whose optionID is of menu type 'S' or
                        ' 'W', plus any with optionID '0'. They are listed before the 'O' options.
                        SQL = "SELECT unique_id, option_name, price FROM pending_options WHERE unique_id = @uniqueID AND (optionID IN (SELECT option_id FROM menu_options WHERE option_type = 'S' OR option_type = 'W') OR optionID = '0')"
                        Try
                            ' Each item opens its own connection for its sides and another for its
                            ' options. An order with n items therefore opens 2n connections here,
                            ' besides the n option-sum calls made through Query.
                            myConn = New SqlConnection(myConnString)
                            myConn.Open()
                            myCommand = New SqlCommand(SQL, myConn)
                            myCommand.Parameters.AddWithValue("@uniqueID", CStr(ticketSeat))
                            myReader = myCommand.ExecuteReader()

                            While myReader.Read
                                ' A side row holds its unique_id in column 0, its name indented by
                                ' three spaces so it reads as nested, its price in column 5, no
                                ' total, and the parent itemID in column 7. For example, a side
                                ' 'Fries' appears as '   Fries'.
                                dgvTicket1.Rows.Add({CStr(myReader.GetValue(0)), Nothing, Nothing, Nothing, CStr("   " & myReader.GetValue(1)), CStr(myReader.GetValue(2)), Nothing, CStr(lastTicket)})
                                ' Child rows use the theme's text color and a bold 8 pt font,
                                ' which sets them apart from item rows, which keep the grid
                                ' defaults.
                                dgvTicket1.Rows.Item(i).DefaultCellStyle.ForeColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("textColor"))
                                dgvTicket1.Rows.Item(i).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                ' record transfer
                                If newRow(8) = "Y" Then
                                    ' The tint follows the parent item's transfer flag, not any
                                    ' flag on the side itself.
                                    dgvTicket1.Rows.Item(i).DefaultCellStyle.BackColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("selectedBG"))
                                End If
                                i += 1
                            End While
                            myReader.Close()
                            myCommand.Dispose()
                            myConn.Close()
                            myConn.Dispose()
                        Catch myerror As SqlException
                            ' A failed side query is reported and the loop moves on. The item row
                            ' stays, its options are still tried, and i stays in step with the
                            ' rows actually added.
                            MessageBox.Show("I regret to inform you that there has been an error. " & ControlChars.NewLine & "If you see this message again, please contact technical support. " & ControlChars.NewLine & "Error Description: " & myerror.Message)
                            myConn.Dispose()
                        End Try


                        ' options
                        SQL = "SELECT unique_id, option_name, price, modifier FROM pending_options WHERE unique_id = @uniqueID AND optionID IN (SELECT option_id FROM menu_options WHERE option_type = 'O')"

                        ' Options are pending_options rows of menu type 'O'. Unlike sides, they
                        ' carry a modifier that can prefix the name.
                        Try
                            myConn = New SqlConnection(myConnString)
                            myConn.Open()
                            myCommand = New SqlCommand(SQL, myConn)
                            myCommand.Parameters.AddWithValue("@uniqueID", CStr(ticketSeat))
                            myReader = myCommand.ExecuteReader()

                            While myReader.Read
                                Dim temp As String = ""
                                ' A non-empty modifier is wrapped in dashes ahead of the name. For
                                ' example, modifier 'NO' with option 'Onions' gives '   -NO-
                                ' Onions', and an empty modifier gives '   Onions'.
                                If myReader.GetString(3) <> "" Then
                                    temp = "-" & myReader.GetString(3) & "- "
                                End If
                                ' Same column layout as side rows, so code reading column 7 treats
                                ' sides and options alike.
                                dgvTicket1.Rows.Add({CStr(myReader.GetValue(0)), Nothing, Nothing, Nothing, CStr("   " & temp & myReader.GetValue(1)), CStr(myReader.GetValue(2)), Nothing, CStr(lastTicket)})
                                dgvTicket1.Rows.Item(i).DefaultCellStyle.ForeColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("textColor"))
                                dgvTicket1.Rows.Item(i).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

                                ' Option rows take on the item's transfer tint, just as side rows
                                ' do.
                                If newRow(8) = "Y" Then
                                    dgvTicket1.Rows.Item(i).DefaultCellStyle.BackColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("selectedBG"))
                                End If

                                i += 1
                            End While
                            myReader.Close()
                            myCommand.Dispose()
                            myConn.Close()
                            myConn.Dispose()
                        Catch myerror As SqlException
                            ' As with sides, a failure skips only this item's options, and the For
                            ' Each continues with the next item.
                            MessageBox.Show("I regret to inform you that there has been an error. " & ControlChars.NewLine & "If you see this message again, please contact technical support. " & ControlChars.NewLine & "Error Description: " & myerror.Message)
                            myConn.Dispose()
                        End Try
                    Next

                    ' Clearing the selection after filling keeps the first row from showing as
                    ' selected when the grid is drawn.
                    dgvTicket1.ClearSelection()
                    ' A grid is appended here only after its item query returned rows and the loop
                    ' finished. Empty or zero slots are never added.
                    ticketList.Add(dgvTicket1)
                Else
                    ' With no items, the connection is closed and disposed and settling is hidden.
                    ' The grid keeps no columns, since they were cleared above.
                    myConn.Close()
                    myConn.Dispose()
                    btnSettle1.Visible = False
                End If
            Catch myerror As SqlException
                ' Only SqlException is caught. Any other exception type raised in this block
                ' propagates out of PopulateTickets, and the later slots are not filled.
                MessageBox.Show("Error!" & ControlChars.NewLine & myerror.Message)
                myConn.Dispose()
            End Try
        End If
        ' The second slot runs the same steps for ticket2. When ticket2 is 0, only settling is
        ' hidden, so the label and grid keep whatever they showed before.
        If ticket2 = 0 Then
            btnSettle2.Visible = False
        Else
            ' Unlike the first slot, the settle button is not set visible up front. Its state
            ' comes from the rules below, or stays as it was if the item query fails.
            lblTic2.Text = "#" & CStr(ticket2)
            dgvTicket2.Enabled = True
            btnTicket2.Enabled = True

            pnlPaid2.Visible = False
            lblTicket2.Text = "Ticket #" & CStr(ticket2)
            ' Same item query and column order as the first slot, bound this time to ticket2.
            SQL = "SELECT unique_id, quantity, item_name, price, itemID, seat, to_transfer FROM pending_order WHERE id = @orderID AND ticket = @ticket ORDER BY seat" 'retrieve recent tickets to display back for editing
            dgvTicket2.ClearSelection()
            dgvTicket2.Columns.Clear()
            dgvTicket2.Enabled = True

            Try
                ' Opens a fresh connection. Every path through the first slot has already disposed
                ' the one it used.
                myConn = New SqlConnection(myConnString)
                myConn.Open()
                myCommand = New SqlCommand(SQL, myConn)
                myCommand.Parameters.AddWithValue("@orderID", CStr(orderID))
                myCommand.Parameters.AddWithValue("@ticket", CStr(ticket2))
                myReader = myCommand.ExecuteReader
                ' An empty second ticket skips all the setup below and leaves btnSettle2 hidden.
                If myReader.HasRows Then
                    With dgvTicket2
                        ' For ticket 7 the grid becomes 'dgvTicket7' with Tag 7, matching the
                        ' naming used for the first grid.
                        .Name = "dgvTicket" & CStr(ticket2)  'you will need this later
                        .AllowUserToResizeColumns = False
                        .AllowUserToResizeRows = False
                        .ReadOnly = True
                        .Columns.Add("id", "Unique ID")
                        ' need to add the id button column to get an id
                        .Columns.Add("image", "")
                        .Columns.Add("seat", "S")
                        .Columns.Add("qty", "#")
                        .Columns.Add("name", "Item")
                        .Columns.Add("price", "Price")
                        .Columns.Add("total", "Total")
                        .Columns.Add("itemID", "Item ID")
                        ' Widths, visibility and alignment match the first grid column for column,
                        ' so code reading cells by index works on any of the four grids.
                        .Columns(1).Width = 10
                        .Columns(2).Width = 10
                        .Columns(3).Width = 10
                        .Columns(6).Width = 30
                        .Columns(5).Width = 30
                        .Columns(1).Visible = False
                        .Columns(5).Visible = False
                        .Columns(0).Visible = False
                        .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        .Columns(7).Visible = False

                        ' seat and quantity are now toggles
                        .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
                        .RowHeadersVisible = False
                        .Tag = ticket2
                    End With

                    'check gratuity
                    SQL = "SELECT gratuity FROM orders_tickets WHERE order_id = '" & CStr(orderID) & "' AND ticket = '" & CStr(ticket2) & "'"
                    ' Gratuity 'Y' gives btnGrat2 orange; anything else gives light gray.
                    If Query.SelectString(SQL, 0) = "Y" Then
                        btnGrat2.Tag = "btnColorOrange"
                    Else
                        btnGrat2.Tag = "btnColorLightGray"
                    End If
                    frmLogin.applyButtonTheme(btnGrat2)

                    'check tax_exempt
                    SQL = "SELECT tax_exempt FROM orders_tickets WHERE order_id = '" & CStr(orderID) & "' AND ticket = '" & CStr(ticket2) & "'"
                    ' Tax-exempt 'Y' gives btnTax2 light gray; anything else gives pink.
                    If Query.SelectString(SQL, 0) = "Y" Then
                        btnTax2.Tag = "btnColorLightGray"
                    Else
                        btnTax2.Tag = "btnColorPink"
                    End If
                    frmLogin.applyButtonTheme(btnTax2)

                    ' Same settle rule as the first ticket. The settings are read again through
                    ' Query rather than reused from the first slot, so every filled slot repeats
                    ' these lookups.
                    If My.Settings.has_till = True Then
                        If Till.GetTillUser(userID, My.Settings.terminal) <> 0 Then
                            btnSettle2.Visible = True
                        ElseIf (Query.GetSetting("bank_table", "settings_pos", False, "") = "Y" And method = "L") Then
                            btnSettle2.Visible = True
                        ElseIf (Query.GetSetting("bank_takeout", "settings_pos", False, "") = "Y" And (method = "T" Or method = "TP")) Then
                            btnSettle2.Visible = True
                        ElseIf (Query.GetSetting("bank_delivery", "settings_pos", False, "") = "Y" And (method = "V" Or method = "VP")) Then
                            btnSettle2.Visible = True
                        ElseIf (Query.GetSetting("bank_bar", "settings_pos", False, "") = "Y" And method = "B") Then
                            btnSettle2.Visible = True
                        ElseIf (Query.GetSetting("bank_dinein", "settings_pos", False, "") = "Y" And (method = "D" Or method = "G" Or method = "U" Or method = "F")) Then
                            btnSettle2.Visible = True
                        Else
                            btnSettle2.Visible = False
                        End If
                    Else
                        If (Query.GetSetting("bank_table", "settings_pos", False, "") = "Y" And method = "L") Then
                            btnSettle2.Visible = True
                        ElseIf (Query.GetSetting("bank_takeout", "settings_pos", False, "") = "Y" And (method = "T" Or method = "TP")) Then
                            btnSettle2.Visible = True
                        ElseIf (Query.GetSetting("bank_delivery", "settings_pos", False, "") = "Y" And (method = "V" Or method = "VP")) Then
                            btnSettle2.Visible = True
                        ElseIf (Query.GetSetting("bank_bar", "settings_pos", False, "") = "Y" And method = "B") Then
                            btnSettle2.Visible = True
                        ElseIf (Query.GetSetting("bank_dinein", "settings_pos", False, "") = "Y" And (method = "D" Or method = "G" Or method = "U" Or method = "F")) Then
                            btnSettle2.Visible = True
                        Else
                            btnSettle2.Visible = False
                        End If
                    End If


                    'if paid disable buttons
                    SQL = "SELECT paid, picked_up FROM orders_tickets WHERE order_id = " & CStr(orderID) & " AND " &
                            "ticket = " & CStr(ticket2)
                    ' Paid lookup for ticket2. picked_up from the same query is read only when
                    ' paid is 'Y' and the method is one of the pickup codes.
                    If Query.SelectString(SQL, 0) = "Y" Then
                        'disable
                        dgvTicket2.Enabled = False
                        btnTicket2.Enabled = False
                        pnlPaid2.Visible = True
                        ' 'TP' is again left out of the pickup display even though it settles
                        ' under bank_takeout.
                        If method = "T" Or method = "V" Or method = "VP" Then
                            'checking for check box
                            If Query.SelectString(SQL, 1) = "Y" Then
                                btnPicked2.Visible = True
                            Else
                                btnPicked2.Visible = False
                            End If
                            pnlPicked2.Visible = True
                        End If

                    Else
                        pnlPaid2.Visible = False
                    End If

                    ' empty the buttons list at startup
                    dgvTicket2.Controls.Clear()
                    ' tempTotalOption plays the role that tempPriceOption plays in the first slot.
                    Dim tempTotalOption As Decimal
                    Dim tempSQL As String
                    ' The same nine text columns as the first slot's buffer. Tickets is declared
                    ' inside this branch, so it does not clash with the first slot's table.
                    Dim Tickets As New DataTable()
                    Tickets.Columns.Add("Unique ID")
                    Tickets.Columns.Add("remove")
                    Tickets.Columns.Add("Seat")
                    Tickets.Columns.Add("QTY")
                    Tickets.Columns.Add("Item Name")
                    Tickets.Columns.Add("Price")
                    Tickets.Columns.Add("Total")
                    Tickets.Columns.Add("Item ID")
                    Tickets.Columns.Add("Transfer")

                    Dim lastSeat As String = "N"
                    Dim newRow As DataRow
                    ' Each row read is buffered together with its option sum. The per-item sum
                    ' goes through Query while this reader is still open.
                    While myReader.Read

                        ' Add option cost
                        tempSQL = "SELECT sum(price) AS total_price FROM pending_options WHERE unique_id = '" & myReader.GetValue(0) & "'"
                        ' Includes both side and option prices, so the total below reflects
                        ' everything attached to the item.
                        tempTotalOption = Query.SelectDecimal(tempSQL, 0)

                        lastTicket = CInt(myReader.GetValue(4))

                        newRow = Tickets.NewRow()
                        newRow(0) = myReader.GetValue(0)
                        newRow(2) = myReader.GetValue(5)
                        newRow(3) = myReader.GetDecimal(1)
                        newRow(4) = myReader.GetValue(2)
                        newRow(5) = myReader.GetValue(3)
                        ' For example, quantity 1, price 12.00 and options 3.00 give 1 * 15.00,
                        ' shown as $15.00 under en-US.
                        newRow(6) = Format(myReader.GetValue(1) * (myReader.GetValue(3) + tempTotalOption), "c")
                        newRow(7) = myReader.GetValue(4)
                        newRow(8) = myReader.GetString(6) 'transfer flag

                        Tickets.Rows.Add(newRow)
                    End While
                    ' Released before the loop for the same reason as in the first slot: the loop
                    ' reassigns the shared data fields.
                    myReader.Close()
                    myCommand.Dispose()
                    myConn.Close()
                    myConn.Dispose()
                    ' Starts at 0 because Columns.Clear earlier removed any previous rows.
                    Dim i As Integer = 0
                    For Each newRow In Tickets.Rows

                        ' unique_id again, bound as @uniqueID for this item's side and option
                        ' queries.
                        ticketSeat = CInt(newRow(0))
                        lastTicket = CInt(newRow(7))

                        ' Seven values, leaving column 7 empty on the item row itself.
                        dgvTicket2.Rows.Add({CStr(newRow(0)), "X", CStr(newRow(2)), CStr(newRow(3)), CStr(newRow(4)), CStr(newRow(5)), CStr(newRow(6))})

                        ' record transfer
                        If newRow(8) = "Y" Then
                            dgvTicket2.Rows.Item(i).DefaultCellStyle.BackColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("selectedBG"))
                        End If
                        i += 1
                        ' The same side filter as in the first slot: type 'S' or 'W', or optionID
                        ' '0'.
                        SQL = "SELECT unique_id, option_name, price FROM pending_options WHERE unique_id = @uniqueID AND (optionID IN (SELECT option_id FROM menu_options WHERE option_type = 'S' OR option_type = 'W') OR optionID = '0')"
                        Try
                            myConn = New SqlConnection(myConnString)
                            myConn.Open()
                            myCommand = New SqlCommand(SQL, myConn)
                            myCommand.Parameters.AddWithValue("@uniqueID", CStr(ticketSeat))
                            myReader = myCommand.ExecuteReader()

                            While myReader.Read
                                ' Indented side row carrying the parent itemID held in lastTicket.
                                dgvTicket2.Rows.Add({CStr(myReader.GetValue(0)), Nothing, Nothing, Nothing, CStr("   " & myReader.GetValue(1)), CStr(myReader.GetValue(2)), Nothing, CStr(lastTicket)})
                                dgvTicket2.Rows.Item(i).DefaultCellStyle.ForeColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("textColor"))
                                dgvTicket2.Rows.Item(i).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                ' record transfer
                                If newRow(8) = "Y" Then
                                    dgvTicket2.Rows.Item(i).DefaultCellStyle.BackColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("selectedBG"))
                                End If
                                i += 1
                            End While
                            myReader.Close()
                            myCommand.Dispose()
                            myConn.Close()
                            myConn.Dispose()
                        Catch myerror As SqlException
                            ' Reported per item; the loop still runs the option query and then
                            ' continues with the next item.
                            MessageBox.Show("I regret to inform you that there has been an error. " & ControlChars.NewLine & "If you see this message again, please contact technical support. " & ControlChars.NewLine & "Error Description: " & myerror.Message)
                            myConn.Dispose()
                        End Try

                        ' options
                        SQL = "SELECT unique_id, option_name, price, modifier FROM pending_options WHERE unique_id = @uniqueID AND optionID IN (SELECT option_id FROM menu_options WHERE option_type = 'O')"
                        ' The option query, type 'O', runs after the sides so options always
                        ' follow sides under each item.
                        Try
                            myConn = New SqlConnection(myConnString)
                            myConn.Open()
                            myCommand = New SqlCommand(SQL, myConn)
                            myCommand.Parameters.AddWithValue("@uniqueID", CStr(ticketSeat))
                            myReader = myCommand.ExecuteReader()

                            While myReader.Read
                                Dim temp As String = ""
                                ' The modifier, when present, is shown as '-X- ' before the option
                                ' name.
                                If myReader.GetString(3) <> "" Then
                                    temp = "-" & myReader.GetString(3) & "- "
                                End If
                                ' Unit price goes in column 5 and the total stays empty, so option
                                ' prices appear only inside the parent's summed total.
                                dgvTicket2.Rows.Add({CStr(myReader.GetValue(0)), Nothing, Nothing, Nothing, CStr("   " & temp & myReader.GetValue(1)), CStr(myReader.GetValue(2)), Nothing, CStr(lastTicket)})
                                dgvTicket2.Rows.Item(i).DefaultCellStyle.ForeColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("textColor"))
                                dgvTicket2.Rows.Item(i).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                ' record transfer
                                If newRow(8) = "Y" Then
                                    dgvTicket2.Rows.Item(i).DefaultCellStyle.BackColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("selectedBG"))
                                End If
                                i += 1
                            End While
                            myReader.Close()
                            myCommand.Dispose()
                            myConn.Close()
                            myConn.Dispose()
                        Catch myerror As SqlException
                            ' Failure here leaves this item's sides in place and moves on to the
                            ' next item.
                            MessageBox.Show("I regret to inform you that there has been an error. " & ControlChars.NewLine & "If you see this message again, please contact technical support. " & ControlChars.NewLine & "Error Description: " & myerror.Message)
                            myConn.Dispose()
                        End Try
                    Next
                    ' Removes the default selection left by filling.
                    dgvTicket2.ClearSelection()
                    ' The second grid is added to ticketList only after its items were drawn.
                    ticketList.Add(dgvTicket2)
                Else
                    ' An empty second ticket hides btnSettle2. Its Tag and Name keep their earlier
                    ' values, since setup was skipped.
                    myConn.Close()
                    myConn.Dispose()
                    btnSettle2.Visible = False
                End If
            Catch myerror As SqlException
                ' The short 'Error!' message covers the item-level query. Per-item side and option
                ' failures show the longer support message instead.
                MessageBox.Show("Error!" & ControlChars.NewLine & myerror.Message)
                myConn.Dispose()
            End Try
        End If
        ' Third slot, for ticket3. A value of 0 hides only btnSettle3.
        If ticket3 = 0 Then
            btnSettle3.Visible = False
        Else
            ' Here the grid is enabled before its columns are cleared and btnTicket3 after. Since
            ' all of these steps run before the query, the order does not change the result.
            lblTic3.Text = "#" & CStr(ticket3)
            dgvTicket3.Enabled = True
            pnlPaid3.Visible = False
            lblTicket3.Text = "Ticket #" & CStr(ticket3)
            ' Same item query as the other slots, bound to ticket3.
            SQL = "SELECT unique_id, quantity, item_name, price, itemID, seat, to_transfer FROM pending_order WHERE id = @orderID AND ticket = @ticket ORDER BY seat" 'retrieve recent tickets to display back for editing
            dgvTicket3.ClearSelection()
            dgvTicket3.Columns.Clear()
            dgvTicket3.Enabled = True
            btnTicket3.Enabled = True

            Try
                ' A new connection again; the previous slot disposed its own on every path.
                myConn = New SqlConnection(myConnString)
                myConn.Open()
                myCommand = New SqlCommand(SQL, myConn)
                myCommand.Parameters.AddWithValue("@orderID", CStr(orderID))
                myCommand.Parameters.AddWithValue("@ticket", CStr(ticket3))
                myReader = myCommand.ExecuteReader
                ' No rows means no grid setup and no entry in ticketList for the third slot.
                If myReader.HasRows Then
                    With dgvTicket3
                        ' Ticket 3 would give the Name 'dgvTicket3' and the Tag 3, so the Name
                        ' mirrors the ticket number, not the slot position.
                        .Name = "dgvTicket" & CStr(ticket3)  'you will need this later
                        .AllowUserToResizeColumns = False
                        .AllowUserToResizeRows = False
                        .ReadOnly = True
                        .Columns.Add("id", "Unique ID")
                        ' need to add the id button column to get an id
                        .Columns.Add("image", "")
                        .Columns.Add("seat", "S")
                        .Columns.Add("qty", "#")
                        .Columns.Add("name", "Item")
                        .Columns.Add("price", "Price")
                        .Columns.Add("total", "Total")
                        .Columns.Add("itemID", "Item ID")
                        ' Layout matches the first grid, so hidden columns 0, 1, 5 and 7 hold the
                        ' same data here.
                        .Columns(1).Width = 10
                        .Columns(2).Width = 10
                        .Columns(3).Width = 10
                        .Columns(6).Width = 30
                        .Columns(5).Width = 30
                        .Columns(1).Visible = False
                        .Columns(5).Visible = False
                        .Columns(0).Visible = False
                        .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        .Columns(7).Visible = False

                        ' seat and quantity are now toggles
                        .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
                        .RowHeadersVisible = False
                        ' The Tag holds the number as an Integer, not as text.
                        .Tag = ticket3
                    End With

                    'check gratuity
                    SQL = "SELECT gratuity FROM orders_tickets WHERE order_id = '" & CStr(orderID) & "' AND ticket = '" & CStr(ticket3) & "'"
                    ' The gratuity flag chooses between orange and light gray for btnGrat3.
                    If Query.SelectString(SQL, 0) = "Y" Then
                        btnGrat3.Tag = "btnColorOrange"
                    Else
                        btnGrat3.Tag = "btnColorLightGray"
                    End If
                    frmLogin.applyButtonTheme(btnGrat3)

                    'check tax_exempt
                    SQL = "SELECT tax_exempt FROM orders_tickets WHERE order_id = '" & CStr(orderID) & "' AND ticket = '" & CStr(ticket3) & "'"
                    ' The tax_exempt flag chooses between light gray and pink for btnTax3.
                    If Query.SelectString(SQL, 0) = "Y" Then
                        btnTax3.Tag = "btnColorLightGray"
                    Else
                        btnTax3.Tag = "btnColorPink"
                    End If
                    frmLogin.applyButtonTheme(btnTax3)

                    ' Same till-then-bank rule as the other slots; the till branch is taken
                    ' whenever My.Settings.has_till is True.
                    If My.Settings.has_till = True Then
                        ' A nonzero till user shows btnSettle3 without reading any bank setting.
                        If Till.GetTillUser(userID, My.Settings.terminal) <> 0 Then
                            btnSettle3.Visible = True
                        ElseIf (Query.GetSetting("bank_table", "settings_pos", False, "") = "Y" And method = "L") Then
                            btnSettle3.Visible = True
                        ElseIf (Query.GetSetting("bank_takeout", "settings_pos", False, "") = "Y" And (method = "T" Or method = "TP")) Then
                            btnSettle3.Visible = True
                        ElseIf (Query.GetSetting("bank_delivery", "settings_pos", False, "") = "Y" And (method = "V" Or method = "VP")) Then
                            btnSettle3.Visible = True
                        ElseIf (Query.GetSetting("bank_bar", "settings_pos", False, "") = "Y" And method = "B") Then
                            btnSettle3.Visible = True
                        ElseIf (Query.GetSetting("bank_dinein", "settings_pos", False, "") = "Y" And (method = "D" Or method = "G" Or method = "U" Or method = "F")) Then
                            btnSettle3.Visible = True
                        Else
                            btnSettle3.Visible = False
                        End If
                    Else
                        If (Query.GetSetting("bank_table", "settings_pos", False, "") = "Y" And method = "L") Then
                            btnSettle3.Visible = True
                        ElseIf (Query.GetSetting("bank_takeout", "settings_pos", False, "") = "Y" And (method = "T" Or method = "TP")) Then
                            btnSettle3.Visible = True
                        ElseIf (Query.GetSetting("bank_delivery", "settings_pos", False, "") = "Y" And (method = "V" Or method = "VP")) Then
                            btnSettle3.Visible = True
                        ElseIf (Query.GetSetting("bank_bar", "settings_pos", False, "") = "Y" And method = "B") Then
                            btnSettle3.Visible = True
                        ElseIf (Query.GetSetting("bank_dinein", "settings_pos", False, "") = "Y" And (method = "D" Or method = "G" Or method = "U" Or method = "F")) Then
                            btnSettle3.Visible = True
                        Else
                            btnSettle3.Visible = False
                        End If
                    End If

                    'if paid disable buttons
                    SQL = "SELECT paid, picked_up FROM orders_tickets WHERE order_id = " & CStr(orderID) & " AND " &
                            "ticket = " & CStr(ticket3)
                    ' Paid third tickets lock the grid and ticket button and show pnlPaid3.
                    If Query.SelectString(SQL, 0) = "Y" Then
                        'disable
                        dgvTicket3.Enabled = False
                        btnTicket3.Enabled = False
                        pnlPaid3.Visible = True
                        ' Pickup controls appear only for 'T', 'V' and 'VP'.
                        If method = "T" Or method = "V" Or method = "VP" Then
                            'checking for check box
                            If Query.SelectString(SQL, 1) = "Y" Then
                                btnPicked3.Visible = True
                            Else
                                btnPicked3.Visible = False
                            End If
                            pnlPicked3.Visible = True
                        End If
                    Else
                        pnlPaid3.Visible = False
                    End If
                    ' empty the buttons list at startup
                    dgvTicket3.Controls.Clear()

                    ' Fresh buffer for the third ticket, with text columns as before.
                    Dim Tickets As New DataTable()
                    Tickets.Columns.Add("Unique ID")
                    Tickets.Columns.Add("remove")
                    Tickets.Columns.Add("Seat")
                    Tickets.Columns.Add("QTY")
                    Tickets.Columns.Add("Item Name")
                    Tickets.Columns.Add("Price")
                    Tickets.Columns.Add("Total")
                    Tickets.Columns.Add("Item ID")
                    Tickets.Columns.Add("Transfer")

                    Dim lastSeat As String = "N"
                    Dim tempTotalOption3 As Decimal
                    Dim tempSQL3 As String
                    Dim newRow As DataRow
                    ' Reads every item row before any grid row is added.
                    While myReader.Read

                        ' Add option cost
                        tempSQL3 = "SELECT sum(price) AS total_price FROM pending_options WHERE unique_id = '" & myReader.GetValue(0) & "'"
                        ' Summed option price for this item, added to the unit price in the total
                        ' below.
                        tempTotalOption3 = Query.SelectDecimal(tempSQL3, 0)

                        lastTicket = CInt(myReader.GetValue(4))
                        newRow = Tickets.NewRow()
                        newRow(0) = myReader.GetValue(0)
                        newRow(2) = myReader.GetValue(5)
                        newRow(3) = myReader.GetDecimal(1)
                        newRow(4) = myReader.GetValue(2)
                        newRow(5) = myReader.GetValue(3)
                        ' For example, quantity 3, price 4.00 and options 0.50 give 3 * 4.50 =
                        ' 13.50, shown as $13.50 under en-US.
                        newRow(6) = Format(myReader.GetValue(1) * (myReader.GetValue(3) + tempTotalOption3), "c")
                        newRow(7) = myReader.GetValue(4)
                        newRow(8) = myReader.GetString(6)
                        Tickets.Rows.Add(newRow)
                    End While
                    ' Must happen before the loop below, which replaces myReader with new readers.
                    myReader.Close()
                    myCommand.Dispose()
                    myConn.Close()
                    myConn.Dispose()
                    ' Row counter for styling child rows of dgvTicket3.
                    Dim i As Integer = 0

                    ' populate grid
                    For Each newRow In Tickets.Rows

                        ' The item's unique_id, used to look up its sides and options.
                        ticketSeat = CInt(newRow(0))
                        ' Sets the parent itemID for the child rows that follow.
                        lastTicket = CInt(newRow(7))

                        ' Item row with 'X' in hidden column 1 and nothing in column 7.
                        dgvTicket3.Rows.Add({CStr(newRow(0)), "X", CStr(newRow(2)), CStr(newRow(3)), CStr(newRow(4)), CStr(newRow(5)), CStr(newRow(6))})

                        ' record transfer
                        If newRow(8) = "Y" Then
                            dgvTicket3.Rows.Item(i).DefaultCellStyle.BackColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("selectedBG"))
                        End If
                        i += 1
                        ' Side query for the current item; its rows follow the item row directly.
                        SQL = "SELECT unique_id, option_name, price FROM pending_options WHERE unique_id = @uniqueID AND (optionID IN (SELECT option_id FROM menu_options WHERE option_type = 'S' OR option_type = 'W') OR optionID = '0')"
                        Try
                            myConn = New SqlConnection(myConnString)
                            myConn.Open()
                            myCommand = New SqlCommand(SQL, myConn)
                            myCommand.Parameters.AddWithValue("@uniqueID", CStr(ticketSeat))
                            myReader = myCommand.ExecuteReader()

                            While myReader.Read
                                ' Three leading spaces mark a child row visually.
                                dgvTicket3.Rows.Add({CStr(myReader.GetValue(0)), Nothing, Nothing, Nothing, CStr("   " & myReader.GetValue(1)), CStr(myReader.GetValue(2)), Nothing, CStr(lastTicket)})
                                dgvTicket3.Rows.Item(i).DefaultCellStyle.ForeColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("textColor"))
                                dgvTicket3.Rows.Item(i).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                ' record transfer
                                If newRow(8) = "Y" Then
                                    dgvTicket3.Rows.Item(i).DefaultCellStyle.BackColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("selectedBG"))
                                End If
                                i += 1
                            End While
                            myReader.Close()
                            myCommand.Dispose()
                            myConn.Close()
                            myConn.Dispose()
                        Catch myerror As SqlException
                            ' Only this item's sides are lost; its options are still attempted.
                            MessageBox.Show("I regret to inform you that there has been an error. " & ControlChars.NewLine & "If you see this message again, please contact technical support. " & ControlChars.NewLine & "Error Description: " & myerror.Message)
                            myConn.Dispose()
                        End Try

                        ' options
                        SQL = "SELECT unique_id, option_name, price, modifier FROM pending_options WHERE unique_id = @uniqueID AND optionID IN (SELECT option_id FROM menu_options WHERE option_type = 'O')"
                        ' Options come after the sides, keeping the item, sides, options order for
                        ' each item.
                        Try
                            myConn = New SqlConnection(myConnString)
                            myConn.Open()
                            myCommand = New SqlCommand(SQL, myConn)
                            myCommand.Parameters.AddWithValue("@uniqueID", CStr(ticketSeat))
                            myReader = myCommand.ExecuteReader()

                            While myReader.Read
                                Dim temp As String = ""
                                ' The option name is prefixed with the dashed modifier when one is
                                ' given.
                                If myReader.GetString(3) <> "" Then
                                    temp = "-" & myReader.GetString(3) & "- "
                                End If
                                ' Written to column 7 with the parent's itemID, like side rows.
                                dgvTicket3.Rows.Add({CStr(myReader.GetValue(0)), Nothing, Nothing, Nothing, CStr("   " & temp & myReader.GetValue(1)), CStr(myReader.GetValue(2)), Nothing, CStr(lastTicket)})
                                dgvTicket3.Rows.Item(i).DefaultCellStyle.ForeColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("textColor"))
                                dgvTicket3.Rows.Item(i).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                ' record transfer
                                If newRow(8) = "Y" Then
                                    dgvTicket3.Rows.Item(i).DefaultCellStyle.BackColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("selectedBG"))
                                End If
                                i += 1
                            End While
                            myReader.Close()
                            myCommand.Dispose()
                            myConn.Close()
                            myConn.Dispose()
                        Catch myerror As SqlException
                            ' The item loop continues after a failed option query.
                            MessageBox.Show("I regret to inform you that there has been an error. " & ControlChars.NewLine & "If you see this message again, please contact technical support. " & ControlChars.NewLine & "Error Description: " & myerror.Message)
                            myConn.Dispose()
                        End Try
                    Next
                    ' Leaves no row highlighted once the third grid is filled.
                    dgvTicket3.ClearSelection()
                    ' Added after the first and second grids when they were filled, so ticketList
                    ' keeps slot order for the grids that had items.
                    ticketList.Add(dgvTicket3)
                Else
                    ' Empty third ticket: connection released and settling hidden.
                    myConn.Close()
                    myConn.Dispose()
                    btnSettle3.Visible = False
                End If
            Catch myerror As SqlException
                ' Catches only SqlException raised in this slot's block.
                MessageBox.Show("Error!" & ControlChars.NewLine & myerror.Message)
                myConn.Dispose()
            End Try
        End If
        ' Fourth and last slot, for ticket4. A value of 0 hides btnSettle4 only.
        If ticket4 = 0 Then
            btnSettle4.Visible = False
        Else
            ' Labels show the ticket number in both short and long forms.
            lblTic4.Text = "#" & CStr(ticket4)
            dgvTicket4.Enabled = True
            pnlPaid4.Visible = False
            lblTicket4.Text = "Ticket #" & CStr(ticket4)
            ' Same item query, bound to ticket4, with the same column order.
            SQL = "SELECT unique_id, quantity, item_name, price, itemID, seat, to_transfer FROM pending_order WHERE id = @orderID AND ticket = @ticket ORDER BY seat" 'retrieve recent tickets to display back for editing
            dgvTicket4.ClearSelection()
            dgvTicket4.Columns.Clear()
            dgvTicket4.Enabled = True
            btnTicket4.Enabled = True

            Try
                ' The last slot opens its own connection like the others.
                myConn = New SqlConnection(myConnString)
                myConn.Open()
                myCommand = New SqlCommand(SQL, myConn)
                myCommand.Parameters.AddWithValue("@orderID", CStr(orderID))
                myCommand.Parameters.AddWithValue("@ticket", CStr(ticket4))
                myReader = myCommand.ExecuteReader
                ' Without items, the fourth grid gets no columns, no theming and no paid check.
                If myReader.HasRows Then
                    With dgvTicket4
                        ' Name and Tag identify ticket4 for code that holds only the grid.
                        .Name = "dgvTicket" & CStr(ticket4)  'you will need this later
                        .AllowUserToResizeColumns = False
                        .AllowUserToResizeRows = False
                        .ReadOnly = True
                        .Columns.Add("id", "Unique ID")
                        ' need to add the id button column to get an id
                        .Columns.Add("image", "")
                        .Columns.Add("seat", "S")
                        .Columns.Add("qty", "#")
                        .Columns.Add("name", "Item")
                        .Columns.Add("price", "Price")
                        .Columns.Add("total", "Total")
                        .Columns.Add("itemID", "Item ID")
                        ' Column widths repeat the first grid's values.
                        .Columns(1).Width = 10
                        .Columns(2).Width = 10
                        .Columns(3).Width = 10
                        .Columns(6).Width = 30
                        .Columns(5).Width = 30
                        .Columns(1).Visible = False
                        .Columns(5).Visible = False
                        .Columns(0).Visible = False
                        .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        ' itemID stays hidden but is read from column 7 of child rows.
                        .Columns(7).Visible = False

                        ' seat and quantity are now toggles
                        .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
                        .Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
                        .RowHeadersVisible = False
                        ' Tag set to ticket4 as an Integer.
                        .Tag = ticket4
                    End With

                    'check gratuity
                    SQL = "SELECT gratuity FROM orders_tickets WHERE order_id = '" & CStr(orderID) & "' AND ticket = '" & CStr(ticket4) & "'"
                    ' btnGrat4 is orange when gratuity is 'Y' and light gray otherwise.
                    If Query.SelectString(SQL, 0) = "Y" Then
                        btnGrat4.Tag = "btnColorOrange"
                    Else
                        btnGrat4.Tag = "btnColorLightGray"
                    End If
                    frmLogin.applyButtonTheme(btnGrat4)

                    'check tax_exempt
                    SQL = "SELECT tax_exempt FROM orders_tickets WHERE order_id = '" & CStr(orderID) & "' AND ticket = '" & CStr(ticket4) & "'"
                    ' btnTax4 is light gray when tax_exempt is 'Y' and pink otherwise.
                    If Query.SelectString(SQL, 0) = "Y" Then
                        btnTax4.Tag = "btnColorLightGray"
                    Else
                        btnTax4.Tag = "btnColorPink"
                    End If
                    frmLogin.applyButtonTheme(btnTax4)

                    ' The settle rule is checked a fourth time here, with its own settings
                    ' lookups.
                    If My.Settings.has_till = True Then
                        If Till.GetTillUser(userID, My.Settings.terminal) <> 0 Then
                            btnSettle4.Visible = True
                        ElseIf (Query.GetSetting("bank_table", "settings_pos", False, "") = "Y" And method = "L") Then
                            btnSettle4.Visible = True
                        ElseIf (Query.GetSetting("bank_takeout", "settings_pos", False, "") = "Y" And (method = "T" Or method = "TP")) Then
                            btnSettle4.Visible = True
                        ElseIf (Query.GetSetting("bank_delivery", "settings_pos", False, "") = "Y" And (method = "V" Or method = "VP")) Then
                            btnSettle4.Visible = True
                        ElseIf (Query.GetSetting("bank_bar", "settings_pos", False, "") = "Y" And method = "B") Then
                            btnSettle4.Visible = True
                        ElseIf (Query.GetSetting("bank_dinein", "settings_pos", False, "") = "Y" And (method = "D" Or method = "G" Or method = "U" Or method = "F")) Then
                            btnSettle4.Visible = True
                        Else
                            btnSettle4.Visible = False
                        End If
                    Else
                        ' Without a till, only the bank settings and the method code decide.
                        If (Query.GetSetting("bank_table", "settings_pos", False, "") = "Y" And method = "L") Then
                            btnSettle4.Visible = True
                        ElseIf (Query.GetSetting("bank_takeout", "settings_pos", False, "") = "Y" And (method = "T" Or method = "TP")) Then
                            btnSettle4.Visible = True
                        ElseIf (Query.GetSetting("bank_delivery", "settings_pos", False, "") = "Y" And (method = "V" Or method = "VP")) Then
                            btnSettle4.Visible = True
                        ElseIf (Query.GetSetting("bank_bar", "settings_pos", False, "") = "Y" And method = "B") Then
                            btnSettle4.Visible = True
                        ElseIf (Query.GetSetting("bank_dinein", "settings_pos", False, "") = "Y" And (method = "D" Or method = "G" Or method = "U" Or method = "F")) Then
                            btnSettle4.Visible = True
                        Else
                            btnSettle4.Visible = False
                        End If
                    End If

                    'if paid disable buttons
                    SQL = "SELECT paid, picked_up FROM orders_tickets WHERE order_id = " & CStr(orderID) & " AND " &
                            "ticket = " & CStr(ticket4)
                    ' A paid fourth ticket locks its grid and ticket button.
                    If Query.SelectString(SQL, 0) = "Y" Then
                        'disable
                        dgvTicket4.Enabled = False
                        btnTicket4.Enabled = False
                        pnlPaid4.Visible = True
                        ' Pickup display for 'T', 'V' and 'VP' only.
                        If method = "T" Or method = "V" Or method = "VP" Then
                            'checking for check box
                            If Query.SelectString(SQL, 1) = "Y" Then
                                btnPicked4.Visible = True
                            Else
                                btnPicked4.Visible = False
                            End If
                            pnlPicked4.Visible = True
                        End If
                    Else
                        pnlPaid4.Visible = False
                    End If
                    ' empty the buttons list at startup
                    dgvTicket4.Controls.Clear()

                    ' Buffer for the fourth ticket's items.
                    Dim Tickets As New DataTable()
                    Tickets.Columns.Add("Unique ID")
                    Tickets.Columns.Add("remove")
                    Tickets.Columns.Add("Seat")
                    Tickets.Columns.Add("QTY")
                    Tickets.Columns.Add("Item Name")
                    Tickets.Columns.Add("Price")
                    Tickets.Columns.Add("Total")
                    Tickets.Columns.Add("Item ID")
                    Tickets.Columns.Add("Transfer")

                    Dim lastSeat As String = "N"
                    Dim tempTotalOption4 As Decimal
                    Dim tempSQL4 As String
                    Dim newRow As DataRow
                    ' Reads all of the fourth ticket's items in seat order.
                    While myReader.Read

                        ' Add option cost
                        tempSQL4 = "SELECT sum(price) AS total_price FROM pending_options WHERE unique_id = '" & myReader.GetValue(0) & "'"
                        ' Option sum for this item, added before multiplying by quantity.
                        tempTotalOption4 = Query.SelectDecimal(tempSQL4, 0)

                        lastTicket = CInt(myReader.GetValue(4))
                        newRow = Tickets.NewRow()
                        newRow(0) = myReader.GetValue(0)
                        newRow(2) = myReader.GetValue(5)
                        newRow(3) = myReader.GetDecimal(1)
                        newRow(4) = myReader.GetValue(2)
                        newRow(5) = myReader.GetValue(3)
                        ' For example, quantity 2, price 5.00 and options 0.00 give $10.00 under
                        ' en-US.
                        newRow(6) = Format(myReader.GetValue(1) * (myReader.GetValue(3) + tempTotalOption4), "c")
                        newRow(7) = myReader.GetValue(4)
                        newRow(8) = myReader.GetString(6)

                        Tickets.Rows.Add(newRow)

                    End While
                    ' Closed before the grid loop reuses the shared fields.
                    myReader.Close()
                    myCommand.Dispose()
                    myConn.Close()
                    myConn.Dispose()
                    ' Row counter for dgvTicket4.
                    Dim i As Integer = 0
                    For Each newRow In Tickets.Rows

                        ' unique_id for the side and option lookups.
                        ticketSeat = CInt(newRow(0))
                        lastTicket = CInt(newRow(7))

                        ' Item row for the fourth grid.
                        dgvTicket4.Rows.Add({CStr(newRow(0)), "X", CStr(newRow(2)), CStr(newRow(3)), CStr(newRow(4)), CStr(newRow(5)), CStr(newRow(6))})

                        ' record transfer
                        If newRow(8) = "Y" Then
                            ' Transfer tint for the item row.
                            dgvTicket4.Rows.Item(i).DefaultCellStyle.BackColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("selectedBG"))
                        End If
                        i += 1

                        ' Sides are types 'S' or 'W', plus optionID '0'.
                        SQL = "SELECT unique_id, option_name, price FROM pending_options WHERE unique_id = @uniqueID AND (optionID IN (SELECT option_id FROM menu_options WHERE option_type = 'S' OR option_type = 'W') OR optionID = '0')"
                        Try
                            myConn = New SqlConnection(myConnString)
                            myConn.Open()
                            myCommand = New SqlCommand(SQL, myConn)
                            myCommand.Parameters.AddWithValue("@uniqueID", CStr(ticketSeat))
                            myReader = myCommand.ExecuteReader()

                            While myReader.Read
                                ' Side row, indented, with the parent itemID in column 7.
                                dgvTicket4.Rows.Add({CStr(myReader.GetValue(0)), Nothing, Nothing, Nothing, CStr("   " & myReader.GetValue(1)), CStr(myReader.GetValue(2)), Nothing, CStr(lastTicket)})
                                dgvTicket4.Rows.Item(i).DefaultCellStyle.ForeColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("textColor"))
                                dgvTicket4.Rows.Item(i).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                ' record transfer
                                If newRow(8) = "Y" Then
                                    dgvTicket4.Rows.Item(i).DefaultCellStyle.BackColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("selectedBG"))
                                End If
                                i += 1
                            End While
                            myReader.Close()
                            myCommand.Dispose()
                            myConn.Close()
                            myConn.Dispose()
                        Catch myerror As SqlException
                            ' A failed side lookup is shown and the option lookup still runs.
                            MessageBox.Show("I regret to inform you that there has been an error. " & ControlChars.NewLine & "If you see this message again, please contact technical support. " & ControlChars.NewLine & "Error Description: " & myerror.Message)
                            myConn.Dispose()
                        End Try

                        ' options
                        SQL = "SELECT unique_id, option_name, price, modifier FROM pending_options WHERE unique_id = @uniqueID AND optionID IN (SELECT option_id FROM menu_options WHERE option_type = 'O')"
                        ' Option query for the same item, run after its sides.
                        Try
                            myConn = New SqlConnection(myConnString)
                            myConn.Open()
                            myCommand = New SqlCommand(SQL, myConn)
                            myCommand.Parameters.AddWithValue("@uniqueID", CStr(ticketSeat))
                            myReader = myCommand.ExecuteReader()

                            While myReader.Read
                                Dim temp As String = ""
                                ' Modifier prefix, only when the modifier is not empty.
                                If myReader.GetString(3) <> "" Then
                                    temp = "-" & myReader.GetString(3) & "- "
                                End If
                                ' Option row with the parent itemID in column 7.
                                dgvTicket4.Rows.Add({CStr(myReader.GetValue(0)), Nothing, Nothing, Nothing, CStr("   " & temp & myReader.GetValue(1)), CStr(myReader.GetValue(2)), Nothing, CStr(lastTicket)})
                                dgvTicket4.Rows.Item(i).DefaultCellStyle.ForeColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("textColor"))
                                dgvTicket4.Rows.Item(i).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                ' record transfer
                                If newRow(8) = "Y" Then
                                    dgvTicket4.Rows.Item(i).DefaultCellStyle.BackColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("selectedBG"))
                                End If
                                i += 1
                            End While
                            myReader.Close()
                            myCommand.Dispose()
                            myConn.Close()
                            myConn.Dispose()
                        Catch myerror As SqlException
                            ' A failed option lookup is shown and the next item is processed.
                            MessageBox.Show("I regret to inform you that there has been an error. " & ControlChars.NewLine & "If you see this message again, please contact technical support. " & ControlChars.NewLine & "Error Description: " & myerror.Message)
                            myConn.Dispose()
                        End Try
                    Next
                    ' No selection once the fourth grid is drawn.
                    dgvTicket4.ClearSelection()
                    ' The last possible grid added to ticketList in this call.
                    ticketList.Add(dgvTicket4)
                Else
                    ' Empty fourth ticket: connection released and settling hidden.
                    myConn.Close()
                    myConn.Dispose()
                    btnSettle4.Visible = False
                End If
            Catch myerror As SqlException
                ' Errors from the fourth slot's item query end the method after this message.
                MessageBox.Show("Error!" & ControlChars.NewLine & myerror.Message)
                myConn.Dispose()
            End Try
        End If

    End Sub
End Class
