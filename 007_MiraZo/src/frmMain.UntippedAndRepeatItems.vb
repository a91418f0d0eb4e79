Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math
Imports System.Net.Sockets
Imports System.Text
Imports System.Runtime.InteropServices

Imports System.Drawing.Printing

Imports System.Xml

Imports System.IO.Ports

Imports Microsoft.VisualBasic.Compatibility
Imports MELRATRA

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Variable Declaration"
#Region "Modules"
#Region "Basic Programming Modules and Objects"
#End Region
#Region "Custom Programming Modules and Objects"
#End Region
#Region "Variable and Form Objects Declaration"

#End Region
#End Region
#End Region
#Region "Tipping"

    ''' <summary>
    ''' Builds a tip slip, fills the untipped-transactions grid from credit or gift card records
    ''' according to the user's tip privileges, and handles several order-screen buttons.
    ''' PopulateUntipped and PopulateUntippedGift both load dgvUntipped with a hidden key in column
    ''' 0 and a hidden source letter ('C' or 'G') in column 5, and the CellFormatting handler
    ''' rewrites amount and employee cells as they are shown. The repeat handler copies each pending
    ''' line listed in UniqueIDList into the current order. The other handlers page the customer
    ''' lookup, print a tab ticket, open a takeout order for editing and scroll the takeout grid.
    ''' Several methods share the form-level SQL field, so each query overwrites the one before it.
    ''' </summary>
    Private Function CreateTipSlip(ByVal transID As String, ByVal amount As Decimal)

        ' A one-character fixed-length string holding ESC (Chr(27)), which starts each printer
        ' control sequence in the slip.
        Dim esc As New VB6.FixedLengthString(1)
        esc.Value = Chr(27)

        ' Every control code is ESC followed by a pipe code, so the header is two codes in a row
        ' before the title and a blank line.
        Dim receipt As String = esc.Value & "|cA" & esc.Value _
        & "|bC" & "Credit Card Tip Added" & vbNewLine & vbNewLine

        receipt &= esc.Value & "|NTrans ID: " & transID & vbNewLine
        ' Format with "c" gives the amount in the current culture's currency format.
        receipt &= esc.Value & "|N" & esc.Value & "|4C" & "Tip Amount: " & Format(amount, "c") & vbNewLine

        ' The slip always ends with one last control code, so the returned string is ready to send
        ' to a printer as it is.
        receipt &= (esc.Value & "|fP")

        Return receipt
    End Function

    Private Sub btnAddTip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTip.Click
        ' Only shows the tip amount panel and its submit button; nothing is saved here.
        btnSumbitTip.Visible = True
        pnlTipAmount.Visible = True
    End Sub

    Private Sub dgvUntipped_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub PopulateUntipped()

        ' A user with all_tips sees every approved, unbatched credit transaction, whoever took it.
        Dim allTips As Boolean = User.HasPrivaledge("all_tips", userID)

        If allTips = True Then
            ' The constant 'C' column marks these rows as credit card rows, and column 0 holds
            ' credit_id as the hidden row key.
            SQL = "SELECT a.credit_id, a.amount AS 'Order Amount', a.trans_id AS 'Transaction ID', a.user_id AS 'Employee', a.tip AS 'Tip Added', 'C' FROM orders_credit AS a WHERE a.approved = 'A' AND a.batched = 'N'"
            Dim dt As New DataTable
            dt = Query.SelectAll(SQL)

            With dgvUntipped
                .DataSource = dt

                .Columns(0).Visible = False
                .Columns(5).Visible = False
            End With
        Else
            ' Without all_tips, add_tips limits the list to the user's own transactions. A user
            ' with neither privilege gets only a message, and the grid keeps whatever it showed
            ' before.
            Dim tip As Boolean = User.HasPrivaledge("add_tips", userID)
            If tip = True Then
                Dim filter As String = ""

                SQL = "SELECT change_tip FROM settings_pos"
                ' When the change_tip setting is "N", rows that already have a tip are left out,
                ' so a tip cannot be changed once added.
                If Query.SelectString(SQL, 0) = "N" Then filter = "AND tip_added = 'N'"

                ' The filter text goes in between the batched test and the user test, so it needs
                ' its own leading AND and no trailing one.
                SQL = "SELECT a.credit_id, a.amount AS 'Order Amount', a.trans_id AS 'Transaction ID', a.user_id AS 'Employee', a.tip AS 'Tip Added', 'C' FROM orders_credit AS a WHERE a.approved = 'A' AND a.batched = 'N' " & filter & " AND a.user_id = '" & userID & "'"

                Dim dt As New DataTable
                dt = Query.SelectAll(SQL)

                With dgvUntipped
                    .DataSource = dt

                    .Columns(0).Visible = False
                    .Columns(5).Visible = False
                End With
            Else
                Using dialog As New frmDialog("You do not have the privilege to add tips.")
                    dialog.ShowDialog()
                End Using
            End If
        End If
    End Sub

    Private Sub PopulateUntippedGift()

        Dim allTips As Boolean = User.HasPrivaledge("all_tips", userID)

        If allTips = True Then
            ' Gift card rows match only completed (status 'C') transactions with a negative amount
            ' whose type is not 'T'. Column 0 repeats trans_id as the hidden key, and the constant
            ' 'G' marks the source.
            SQL = "SELECT a.trans_id, a.amount AS 'Order Amount', a.trans_id AS 'Transaction ID', a.employee_id AS 'Employee', a.tip AS 'Tip Added', 'G' FROM giftcards_trans AS a WHERE a.status = 'C' AND a.batched = 'N' AND a.amount < 0 AND a.type <> 'T'"
            Dim dt As New DataTable
            dt = Query.SelectAll(SQL)

            With dgvUntipped
                .DataSource = dt

                .Columns(0).Visible = False
                .Columns(5).Visible = False
            End With
        Else
            Dim tip As Boolean = User.HasPrivaledge("add_tips", userID)
            If tip = True Then
                Dim filter As String = ""

                SQL = "SELECT change_tip FROM settings_pos"
                ' Same change_tip rule as the credit list: with "N", already-tipped rows are
                ' dropped.
                If Query.SelectString(SQL, 0) = "N" Then filter = "AND tip_added = 'N'"

                ' Here the employee is matched on employee_id instead of user_id, and the amount
                ' and type tests come after the optional filter.
                SQL = "SELECT a.trans_id, a.amount AS 'Order Amount', a.trans_id AS 'Transaction ID', a.employee_id AS 'Employee', a.tip AS 'Tip Added', 'G' FROM giftcards_trans AS a WHERE a.status = 'C' AND a.batched = 'N' " & filter & " AND a.employee_id = '" & userID & "' AND a.amount < 0 AND a.type <> 'T'"

                Dim dt As New DataTable
                dt = Query.SelectAll(SQL)

                With dgvUntipped
                    .DataSource = dt

                    .Columns(0).Visible = False
                    .Columns(5).Visible = False
                End With
            Else
                Using dialog As New frmDialog("You do not have the privilege to add tips.")
                    dialog.ShowDialog()
                End Using
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs each time a cell is painted, so the Employee branch sends one database query for every
    ''' employee cell shown.
    ''' </summary>
    Private Sub dgvUntipped_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvUntipped.CellFormatting

        If dgvUntipped.Columns(e.ColumnIndex).Name = "Date and Time" Then
            ' Reorders a stamp by character position, for example "ABCDEFGHIJKL" becomes
            ' "EF/GH/ABCD IJ:KL". Neither query above returns a column with this name.
            e.Value = Mid(e.Value, 5, 2) & "/" & Mid(e.Value, 7, 2) & "/" & Mid(e.Value, 1, 4) & " " & Mid(e.Value, 9, 2) & ":" & Mid(e.Value, 11, 2)
        End If
        If dgvUntipped.Columns(e.ColumnIndex).Name = "Order Amount" Then 'Order Amount
            ' Shows the order amount in currency format without changing the value underneath.
            e.Value = String.Format("{0:c}", e.Value)
        End If
        If dgvUntipped.Columns(e.ColumnIndex).Name = "Employee" Then 'Employee
            ' Replaces the stored employee ID with the first and last name, each decrypted in SQL
            ' Server and joined by a space.
            SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = '" & e.Value & "'"
            e.Value = Query.SelectString(SQL, 0)
        End If

    End Sub

#End Region

    Private Sub btnRepeat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRepeatItems.Click
        ' Each entry is the unique_id of a pending line to copy. Any Exit For below stops the
        ' items that follow, but the lines already added stay and the cart refresh after the loop
        ' still runs.
        For Each oldUniqueID As Integer In UniqueIDList
            Dim id As Integer
            Dim price As Decimal

            ' Each copied line gets a fresh unique ID for this terminal, and its options are
            ' attached to that ID further down.
            uniqueID = Order.GetUniqueID(My.Settings.terminal)

            SQL = "SELECT itemID, price, quantity, seat, ticket, isApp FROM pending_order WHERE unique_id = '" & oldUniqueID & "'"

            ' The right-hand side is evaluated before the assignment, so the item ID read with the
            ' pending_order query above is placed inside this category lookup.
            SQL = "SELECT cat_id FROM menu_category WHERE cat_id IN (SELECT cat_id FROM menu_menus WHERE menu_id IN (SELECT menu_id FROM menu_items WHERE item_id = " & Query.SelectInteger(SQL, 0) & "))"

            ' If the item's category is not available at the current time, copying stops at this
            ' item.
            If Cart.CheckCatTime(Query.SelectInteger(SQL, 0)) = False Then
                Using dialog As New frmDialog("This item is no longer available.")
                    dialog.ShowDialog()
                End Using
                Exit For
            End If

            SQL = "SELECT itemID, price, quantity, seat, ticket, isApp FROM pending_order WHERE unique_id = '" & oldUniqueID & "'"

            ' An item with no counter row gives 0 and skips the stock check. Otherwise a counter
            ' quantity of zero or less needs a Yes from the user.
            Dim counter As String = "SELECT counter_id FROM menu_item2counter WHERE item_id = '" & Query.SelectInteger(SQL, 0) & "'"
            If Not Query.SelectInteger(counter, 0) = 0 Then
                counter = "SELECT quantity FROM menu_counters WHERE id = '" & Query.SelectInteger(counter, 0) & "'"
                If Query.SelectInteger(counter, 0) <= 0 Then
                    Using confirm As New frmConfirm("Item counter has reached zero.  Would you still like to add this item?", False, "", "")
                        If confirm.ShowDialog() = Windows.Forms.DialogResult.Yes Then

                            ' When override_depleted is "Y", a password dialog must also return OK
                            ' before the depleted item is added.
                            If Query.GetSetting("override_depleted", "settings_pos", False, "") = "Y" Then
                                Using password As New frmPassword("Add Depleted Item", 0, "Main", "remove_item", True, "")
                                    password.formLogin = formLogin
                                    password.formMain = Me
                                    If Not password.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                                        Exit For
                                    End If
                                End Using
                            End If
                        Else
                            Exit For
                        End If
                    End Using

                End If
            End If

            ' Price and ID come from the stored pending line, and SQL again holds the
            ' pending_order query from above.
            price = Query.SelectDecimal(SQL, 1)
            id = Query.SelectInteger(SQL, 0)

            ' An item ID of -1 is treated as a custom item: it is re-added with its stored name,
            ' price, tax code and printers, since there is no menu row for it.
            If id = -1 Then
                SQL = "SELECT item_name, taxcode, printer1, printer2, printer3 FROM pending_order WHERE unique_id = " & oldUniqueID
                Cart.AddCustomItem(orderID, price, uniqueID, My.Settings.terminal, Query.EscapeString(Query.SelectString(SQL, 0)), Query.SelectInteger(SQL, 2), Query.SelectInteger(SQL, 3), Query.SelectInteger(SQL, 4), Query.SelectInteger(SQL, 1), ticketID, -1)
            Else
                ' For a menu item, the stored price is replaced by the current menu price.
                price = Query.SelectDecimal("SELECT item_price FROM menu_items WHERE item_id = " & id, 0)
                Cart.AddItem(orderID, id, price, Query.SelectInteger(SQL, 2), uniqueID, My.Settings.terminal, Query.SelectInteger(SQL, 3), Query.SelectInteger(SQL, 4), Query.SelectString(SQL, 5), userID, 9999, False)
            End If

            ' Pole display errors are ignored so that they cannot stop the item from being added.
            If My.Settings.pole_display = True Then
                Try
                    formLogin.tmrDemo.Enabled = False

                    SQL = "SELECT item_name FROM menu_items WHERE item_id = '" & id & "'"
                    VFDDisplay.Clear()
                    VFDDisplay.WriteMessage(Query.SelectString(SQL, 0), Format(price, "c"))
                Catch
                End Try
            End If

            ' Options from optionsets marked auto_add are left out of the copy.
            SQL = "SELECT optionID, price, modifier, option_name, qty_mod FROM pending_options WHERE unique_id = '" & oldUniqueID & "' AND optionID NOT IN (SELECT option_id FROM menu_options WHERE optionset_id IN (SELECT optionset_id FROM menu_optionsets WHERE auto_add = 'Y'))"
            Try
                conn = New SqlConnection(myConnString)
                conn.Open()
                myCommand = New SqlCommand(SQL, conn)
                myReader = myCommand.ExecuteReader()
                Do While myReader.Read()
                    ' An option with ID 0 has no menu row, so it is copied as a raw row with its
                    ' stored name, modifier, price and qty_mod. Quotes are doubled and the price
                    ' is written in invariant culture, so the SQL literal always uses a period.
                    If myReader.GetValue(0) = 0 Then
                        SQL = "INSERT INTO pending_options (unique_id, id, terminal, timestamp, price, option_name, modifier, qty_mod, datetime_inserted) VALUES (" & uniqueID & "," & orderID & ",'" & My.Settings.terminal & "'," & Time.returnTimeStamp(Now) & "," & myReader.GetDecimal(1).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & myReader.GetString(3).Replace("'", "''") & "','" & myReader.GetString(2).Replace("'", "''") & "','" & myReader.GetValue(4) & "',CURRENT_TIMESTAMP)"
                        Query.NonQuery(SQL)
                    Else
                        Cart.AddOptions(orderID, CInt(myReader.GetValue(0)), myReader.GetDecimal(1), uniqueID, myReader.GetString(2), "", My.Settings.terminal, CInt(myReader.GetValue(4)))
                    End If
                Loop
                myReader.Close()
                myCommand.Dispose()
                conn.Close()
                conn.Dispose()
            Catch ex As Exception
                ' The message is shown modeless and the loop goes on to the next item.
                Dim msgConnect As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & ex.Message)
                msgConnect.Show()
                conn.Dispose()
            End Try
        Next

        ShowItems(dgvCart, orderID, False, False)
        PopulateCategory()

        ' Takes a new unique ID after the loop so the next item added does not reuse the last
        ' copied line's ID.
        uniqueID = Order.GetUniqueID(My.Settings.terminal)

        pnlSubItemPages.Visible = False
        PopulateMenu(lastCatID)
        pnlCartReset()
    End Sub

    Private Sub Button141_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button141.Click
        ' Moves the customer results forward a page of 20, for example 1–20 becomes 21–40, using
        ' whichever search ran last.
        begin_num = begin_num + 20
        end_num = end_num + 20

        If type = "phone" Then
            PopulateCustomer(txtInputPhone.Text, begin_num, end_num)
        ElseIf type = "lastname" Then
            PopulateCustomerName(txtLastName.Text, begin_num, end_num)
        End If
    End Sub
    Private Sub Button142_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button142.Click
        ' Pages back only while begin_num is above 20. For example, 41–60 becomes 21–40; at 20 or
        ' below nothing happens.
        If begin_num > 20 Then
            begin_num = begin_num - 20
            end_num = end_num - 20
            If type = "phone" Then
                PopulateCustomer(txtInputPhone.Text, begin_num, end_num)
            ElseIf type = "lastname" Then
                PopulateCustomerName(txtLastName.Text, begin_num, end_num)
            End If
        End If
    End Sub
    Private Sub Button204_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If dgvTabs.SelectedRows.Count > 0 Then
            Dim ticket As String
            Dim printResult
            Dim ticketPrinter As Printer

            ' Column 0 of the selected tab row is the tab_id, which gives the tab's order and
            ' customer.
            SQL = "SELECT order_id, customer_id FROM orders_tabs WHERE tab_id = '" & dgvTabs.SelectedRows(0).Cells(0).Value & "'"

            customerID = Query.SelectInteger(SQL, 1)
            Dim tabOrderID As Integer = Query.SelectInteger(SQL, 0)

            ticket = Order.CreateTicket(chars, tabOrderID, 1, My.Settings.terminal, userID, 0, 0, 0, 0, customerID)

            SQL = "SELECT lookup_id FROM orders_lookup WHERE order_id = '" & tabOrderID & "' AND status = 'O'"
            Dim lookupID As String = Query.SelectString(SQL, 0)

            ' Printing happens only when a station printer is set, and any non-empty result from
            ' Print is shown to the user as an error text.
            If Not My.Settings.station_printer = "" Then
                ticketPrinter = New Printer(myConnString)
                printResult = ticketPrinter.Print(My.Settings.station_printer, ticket, My.Settings.terminal, lookupID, "Y", 0)
                If Not printResult = "" Then
                    MessageBox.Show(printResult)
                End If
            End If
        End If
    End Sub
    Private Sub btnEditTakeout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEditTakeout.Click
        If dgvTakeout.SelectedRows.Count = 0 Then Exit Sub
        editOrder = True
        btnCheckout.Visible = True
        btnSaveOrder.Visible = True
        method = "T"
        ' Column 0 of the selected takeout row is the order ID, and the rest of the edit screen is
        ' loaded from it.
        orderID = CDbl(dgvTakeout.SelectedRows(0).Cells(0).Value)
        Cart.UpdateTickets(orderID)
        ' The lowest unpaid ticket is picked first.
        SQL = "SELECT TOP 1 ticket FROM orders_tickets WHERE paid = 'N' AND order_id = " & orderID & " ORDER BY ticket "
        If Query.NumRows(SQL) > 0 Then
            ticketID = Query.SelectInteger(SQL, 0)
        Else
            ' With no unpaid ticket, the search counts up from 1 to the first number not already
            ' paid. For example, with tickets 1 and 2 paid it stops at 3.
            ticketID = 1
            Dim ticket As Integer = 0
            Do Until ticket = 1
                SQL = "SELECT null FROM orders_tickets WHERE paid = 'Y' AND ticket = " & ticketID & " AND order_id = " & orderID
                If Query.NumRows(SQL) > 0 Then
                    ticketID = ticketID + 1
                Else
                    ticket = 1
                End If
            Loop
        End If
        btnTIcket.Text = ticketID
        btnTicketShow.Text = "Ticket #" & ticketID

        pnlOrder.Visible = True
        btnCurrentOrder.Visible = False

        pnlCart.Visible = True

        pnlCartReset()

        ' Category paging starts again at the first page for the order being edited.
        catNum = 1
        PopulateCategory()

        pnlTakeoutPending.Visible = False
        pnlDrivePending.Visible = False

        ' Restores the order's customer and delivery address so that checkout and saving use them.
        SQL = "SELECT customer_id, address_id FROM orders_pending WHERE id = " & orderID

        customerID = Query.SelectInteger(SQL, 0)
        addressID = Query.SelectInteger(SQL, 1)

        uniqueID = Order.GetUniqueID(My.Settings.terminal)
        ShowItems(dgvCart, orderID, False, False)

    End Sub
    Private Sub Button215_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button215.Click
        Try
            ' Scrolls the takeout grid up one row. The empty Catch absorbs the exception thrown
            ' when the index would leave the grid's range, such as -1 at the top.
            dgvTakeout.FirstDisplayedScrollingRowIndex = dgvTakeout.FirstDisplayedScrollingRowIndex - 1
        Catch

        End Try
    End Sub

    Private Sub Button204_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button204.Click
        Try
            ' Scrolls down one row. Past the last row, the exception is absorbed in the same way.
            dgvTakeout.FirstDisplayedScrollingRowIndex = dgvTakeout.FirstDisplayedScrollingRowIndex + 1
        Catch

        End Try
    End Sub

End Class
