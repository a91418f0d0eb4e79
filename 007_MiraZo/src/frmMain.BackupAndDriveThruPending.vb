' Handles a set of main-form actions: opening the tablet connections screen and running a full SQL
' Server backup, both behind a password form, plus recording the line count for the kitchen
' display and running the drive-thru pending-orders panel. The drive-thru path starts in
' btnPendDriveThru_Click, which checks till and bank rules and switches panels, then
' PopulateDriveThru, which binds pending orders to the grid. Selecting a row calls
' ShowDriveThruItems to list that order's items and options, and the payout button works out its
' tickets and opens the tickets panel. These methods share form-level state: SQL, orderID, tabID,
' ticketID, the ticket variables and the connection, command and reader fields.
Imports System.Data.SqlClient
Imports MySql.Data.Types
Imports System.Data.OleDb
Imports System.Data
Imports System.Drawing.Printing
Imports GalleTia.PaymentAPI
Imports MELRATRA

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The password form checks the "tablet_connections" permission, and frmTablets opens only on
    ''' OK. The Finally disposes the password form even when the early Return is taken.
    ''' </summary>
    Private Sub Button114_Click(sender As System.Object, e As System.EventArgs) Handles btnTablets.Click
        Dim frm As New frmPassword("Tablet Connections", 0, "Main", "tablet_connections", True, "")
        frm.formMain = Me
        frm.formLogin = formLogin
        Try
            If Not (frm.ShowDialog = Windows.Forms.DialogResult.OK) Then
                Return
            End If
        Finally
            frm.Dispose()
        End Try
        Using frm2 As New frmTablets
            frm2.ShowDialog()
        End Using
    End Sub

    Private Sub btnLine_Click(sender As System.Object, e As System.EventArgs) Handles btnLine.Click
        ' The box is cleared before the num pad is given txtLine as its target, so the value saved
        ' below is only what was entered this time.
        txtLine.Text = ""

        Using frm As New frmNumPad("Enter # of guests/cars in line.", False, False)
            frm.textBox = txtLine
            frm.ShowDialog()
        End Using

        ' The delete and insert together replace this terminal's earlier kds_guests rows with one
        ' row holding the new count.
        SQL = "DELETE FROM kds_guests WHERE terminal = '" & My.Settings.terminal & "'"
        Query.NonQuery(SQL)

        ' Single quotes in the entry are doubled so the value stays inside one SQL string literal,
        ' and the time is stored as 14-digit yyyyMMddHHmmss text.
        SQL = "INSERT INTO kds_guests (terminal, kds_guests, date) VALUES ('" _
        & My.Settings.terminal & "','" _
        & Replace(txtLine.Text, "'", "''") & "','" _
        & Format(Now, "yyyyMMddHHmmss") _
        & "')"
        Query.NonQuery(SQL)

        ShowOrderInfo()

    End Sub

    Private Sub Button114_Click_1(sender As System.Object, e As System.EventArgs) Handles btnBackup.Click
        backup()
    End Sub

    ''' <summary>
    ''' The backup runs only if the "backup_system" password check returns OK and a folder is then
    ''' chosen. Cancelling either dialog ends the method with nothing written.
    ''' </summary>
    Sub backup()

        Dim pwFrm As New frmPassword("Full Database Backup", 0, "Main", "backup_system", True, "")
        pwFrm.formMain = Me
        pwFrm.formLogin = formLogin
        Try
            If pwFrm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Return
            End If
        Finally
            pwFrm.Dispose()
        End Try

        Dim folderDialog As FolderBrowserDialog = New FolderBrowserDialog()
        folderDialog.Description = "Choose a location to save your backup."
        If folderDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Writes the backup to <folder>\<database>.bak, so a folder C:\Backups and a database
            ' named pos give C:\Backups\pos.bak. WITH FORMAT starts a new media set, so an
            ' existing file of that name is overwritten rather than appended to.
            SQL = "BACKUP DATABASE " & My.Settings.database & " TO DISK = '" + Replace(folderDialog.SelectedPath, "'", "''") + "\" + My.Settings.database + ".bak' WITH FORMAT, MEDIANAME = 'Z_SQLServerBackups', NAME = 'Full Backup of " & My.Settings.database & "';"

            ' A dedicated command allows the timeout to be raised to 600 seconds. The default
            ' SqlCommand timeout of 30 seconds could stop a large backup partway.
            Using myconn3 As New SqlConnection(myConnString)
                myconn3.Open()
                Dim mycmd3 As SqlCommand = New SqlCommand(SQL, myconn3)
                mycmd3.CommandTimeout = 600
                mycmd3.ExecuteNonQuery()
                mycmd3.Dispose()
                myconn3.Close()
            End Using

            ' This runs only after ExecuteNonQuery returns, so a backup that throws skips this
            ' date stamp and the completion dialog. With no WHERE clause, every settings_pos row
            ' gets the yyyyMMdd date.
            SQL = "UPDATE settings_pos SET last_backup = '" & Format(Now, "yyyyMMdd") & "'"
            Query.NonQuery(SQL)

            Using frm As New frmDialog("Backup Complete.")
                frm.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub Button116_Click(sender As System.Object, e As System.EventArgs) Handles Button116.Click
        Try
            ' Scrolls up one row. At the top, or on an empty grid, the index would be below zero,
            ' the setter throws, and the empty Catch turns the click into a no-op.
            dgvDriveThruPending.FirstDisplayedScrollingRowIndex = dgvDriveThruPending.FirstDisplayedScrollingRowIndex - 1
        Catch
        End Try
    End Sub

    Private Sub Button115_Click(sender As System.Object, e As System.EventArgs) Handles Button115.Click
        Try
            ' Scrolls down one row. Moving past the last row makes the setter throw, and the Catch
            ' ignores it.
            dgvDriveThruPending.FirstDisplayedScrollingRowIndex = dgvDriveThruPending.FirstDisplayedScrollingRowIndex + 1
        Catch
        End Try
    End Sub

    Private Sub btnPendDriveThru_Click(sender As System.Object, e As System.EventArgs) Handles btnPendDriveThru.Click

        ' With a till, a user who is not assigned to this terminal's till (GetTillUser returns 0)
        ' may continue only when bank_dinein is "Y". Without a till, every user needs that
        ' setting.
        If My.Settings.has_till Then
            If Till.GetTillUser(userID, My.Settings.terminal) = 0 Then
                If Not Query.GetSetting("bank_dinein", "settings_pos", False, "") = "Y" Then
                    Using frm As New frmDialog("You are not assigned to this till and personal banks are not allowed on this order type.")
                        frm.ShowDialog()
                    End Using
                    Return
                End If
            End If
        Else
            If Not Query.GetSetting("bank_dinein", "settings_pos", False, "") = "Y" Then
                Using frm As New frmDialog("Till not configured on this terminal and personal banks are not allowed on this order type.")
                    frm.ShowDialog()
                End Using
                Return
            End If
        End If

        ' Resets to no tab and ticket 1, and keeps the ticket button and its caption in step with
        ' ticketID.
        tabID = 0

        ' Hides order entry, the cart and the send buttons, so only the drive-thru list and
        ' btnCurrentOrder stay visible.
        pnlOrderType.Visible = False
        pnlPendingOrders.Visible = False
        pnlOrder.Visible = False
        btnSaveOrder.Visible = False
        btnSendForHere.Visible = False
        btnSendDT.Visible = False
        btnSendKit.Visible = False
        pnlCart.Visible = False
        btnCurrentOrder.Visible = True
        pnlDelivery.Visible = False

        pnlDriveThruPending.Visible = True

        ticketID = 1
        btnTIcket.Text = 1
        btnTicketShow.Text = "Ticket #" & ticketID

        PopulateDriveThru()

    End Sub

    Sub PopulateDriveThru()
        ' The action buttons start hidden and reappear only when SelectionChanged fires for a row.
        btnDriveThruPayout.Visible = False
        btnDriveThruCancel.Visible = False
        btnEditDriveThru.Visible = False

        Dim ta As New DataTable
        dgvDriveThruPending.RowTemplate.Height = 60

        ' Only method 'U' orders with status 'P' are listed, in id order. Total Due and Employee
        ' come back as nulls and get their shown text per cell in CellFormatting.
        SQL = "SELECT id AS 'Order ID', terminal AS 'Terminal', null AS 'Total Due', null AS 'Employee' FROM orders_pending WHERE method = 'U' AND status = 'P' ORDER BY id"
        ta = Query.SelectAll(SQL)

        dgvDriveThruPending.DataSource = ta
        Try
            ' With no pending orders there is no row 0, so the exception is swallowed and the
            ' buttons stay hidden.
            dgvDriveThruPending.Rows(0).Selected = True
        Catch
        End Try

        dgvDriveThruPending.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 14, FontStyle.Bold)

    End Sub

    ''' <summary>
    ''' Runs for each cell as it is drawn, so the total and employee lookups below query the
    ''' database again on every repaint of those cells.
    ''' </summary>
    Private Sub dgvDriveThruPending_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvDriveThruPending.CellFormatting

        If dgvDriveThruPending.Columns(e.ColumnIndex).Name = "Order ID" Then
            ' Only the shown text changes; the cell's Value stays the raw id, which other methods
            ' read through Cells(0).Value.
            e.Value = Order.DisplayOrderID(e.Value)
        End If

        If dgvDriveThruPending.Columns(e.ColumnIndex).Name = "Total Due" Then
            ' The grand total is taken for the row's column-0 order id against the cartItems and
            ' cartOptions just loaded, then shown as currency.
            Cart.LoadCart(cartItems, cartOptions, orderID)
            Dim grandTotal As Decimal = Cart.GetGrandTotal(dgvDriveThruPending.Rows(e.RowIndex).Cells(0).Value, cartItems, cartOptions, 1)
            e.Value = Format(grandTotal, "c")
        ElseIf dgvDriveThruPending.Columns(e.ColumnIndex).Name = "Employee" Then
            ' The first query finds the user_id on the order's first pending_order row. It is run
            ' while the second query is built, and that query decrypts the employee's first and
            ' last names and joins them with a space.
            SQL = "SELECT TOP 1 user_id FROM pending_order WHERE id = " & dgvDriveThruPending.Rows(e.RowIndex).Cells(0).Value
            SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & Query.SelectInteger(SQL, 0)
            e.Value = Query.SelectString(SQL, 0)
        End If

    End Sub

    ''' <summary>
    ''' Every selection change shows all three buttons again, then hides Cancel if orders already
    ''' has a status 'C' row for this order. With no selected row, SelectedRows(0) throws and the
    ''' item list is left unchanged.
    ''' </summary>
    Private Sub dgvDriveThruPending_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDriveThruPending.SelectionChanged
        btnDriveThruPayout.Visible = True
        btnDriveThruCancel.Visible = True
        btnEditDriveThru.Visible = True

        Try
            SQL = "SELECT null FROM orders WHERE status = 'C' AND order_id = " & dgvDriveThruPending.SelectedRows(0).Cells(0).Value
            If Query.NumRows(SQL) > 0 Then btnDriveThruCancel.Visible = False
            ShowDriveThruItems(dgvDriveThruPending.SelectedRows(0).Cells(0).Value)
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Works in two passes. First it reads the order's open ('O') pending_order lines in
    ''' print_priority order into taList with their totals. Then it adds each item row to the grid,
    ''' followed by that item's option rows.
    ''' </summary>
    Sub ShowDriveThruItems(ByVal id As Double)

        dgvDriveThruPendingOrder.Rows.Clear()

        Dim taList As New DataTable
        taList.Columns.Add("Unique ID")
        taList.Columns.Add("Seat")
        taList.Columns.Add("QTY")
        taList.Columns.Add("Item Name")
        taList.Columns.Add("Price")
        taList.Columns.Add("Total")
        taList.Columns.Add("Item ID")
        SQL = "SELECT unique_id, quantity, item_name, price, itemID, seat FROM pending_order WHERE id = '" & id & "' AND status = 'O' ORDER BY print_priority"
        Try
            conn = New SqlConnection(myConnString)
            conn.Open()
            myCommand = New SqlCommand(SQL, conn)
            myReader = myCommand.ExecuteReader

            Dim totalModPrice As Decimal
            Dim sqlMod As String
            Dim itemID As Integer

            While myReader.Read
                ' Line total is quantity × (unit price + sum of option prices). For example,
                ' quantity 2, price 3.50 and options of 0.75 give 2 × 4.25 = 8.50.
                sqlMod = "SELECT sum(price) AS total_price FROM pending_options WHERE unique_id = '" & myReader.GetValue(0) & "'"
                totalModPrice = Query.SelectDecimal(sqlMod, 0)
                itemID = myReader.GetValue(4)
                Dim newRow As DataRow = taList.NewRow()
                newRow(0) = myReader.GetValue(0)
                newRow(1) = myReader.GetValue(5)
                newRow(2) = Convert.ToDouble(myReader.GetDecimal(1))
                newRow(3) = myReader.GetValue(2)
                newRow(4) = myReader.GetValue(3)
                newRow(5) = Format((myReader.GetValue(1) * (myReader.GetValue(3) + totalModPrice)), "c")
                newRow(6) = myReader.GetValue(4)
                taList.Rows.Add(newRow)
            End While

            myReader.Close()
            myCommand.Dispose()
            conn.Close()
            conn.Dispose()
        Catch myerror As SqlException
            MessageBox.Show("I regret to inform you that there has been an error. " & vbNewLine _
                         & "If you see this message again, please contact technical support. " & vbNewLine _
                         & "Error Description: " & myerror.Message)
            AppEventLog(myerror, "")
            conn.Dispose()
        End Try

        ' counter holds the grid index of the next row added, so option rows can be styled by
        ' index. An item with two options fills rows 0–2, and the next item lands at 3.
        Dim counter As Integer = 0

        For Each row As DataRow In taList.Rows
            Dim uniqueID As Integer = row(0)
            Dim line(6) As String
            line(0) = row(0)
            line(1) = row(1)
            line(2) = row(2)
            line(3) = row(3)
            line(4) = row(4)
            line(5) = row(5)
            line(6) = row(6)

            dgvDriveThruPendingOrder.Rows.Add(line)
            counter = counter + 1

            SQL = "SELECT unique_id, option_name, price, modifier, qty_mod FROM pending_options WHERE unique_id = '" & uniqueID & "' ORDER BY modifier DESC"
            Try
                conn = New SqlConnection(myConnString)
                conn.Open()
                myCommand = New SqlCommand(SQL, conn)
                myReader = myCommand.ExecuteReader

                Dim strMod As String

                While myReader.Read

                    strMod = ""
                    ' Builds the option's prefix from the modifier in dashes and a nonzero
                    ' qty_mod. Modifier "NO", qty_mod 2 and option "Onion" become "-NO- 2 Onion".
                    If myReader.GetString(3) <> "" Then strMod = "-" & myReader.GetString(3) & "- "

                    ' The IsDBNull test comes first because comparing a DBNull qty_mod with 0
                    ' would throw.
                    If Not myReader.IsDBNull(4) Then
                        If myReader.GetValue(4) <> 0 Then
                            strMod = strMod & myReader.GetValue(4) & " "
                        End If
                    End If

                    ' Option rows leave seat, quantity and total blank. Column 0 holds the
                    ' option's unique_id and column 6 repeats the parent item's Item ID.
                    Dim line2(6) As String

                    line2(0) = myReader.GetValue(0)
                    line2(1) = Nothing
                    line2(2) = Nothing
                    line2(3) = strMod & myReader.GetValue(1)
                    line2(4) = myReader.GetValue(2)
                    line2(5) = Nothing
                    line2(6) = row(6)

                    dgvDriveThruPendingOrder.Rows.Add(line2)
                    ' Only option rows get the theme text color and the smaller 8-point font,
                    ' which sets them apart from the item rows.
                    dgvDriveThruPendingOrder.Rows(counter).DefaultCellStyle.ForeColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("textColor"))
                    dgvDriveThruPendingOrder.Rows(counter).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold, GraphicsUnit.Point, 0)

                    counter += 1

                End While

                myReader.Close()
                myCommand.Dispose()
                conn.Close()
                conn.Dispose()
            Catch myerror As SqlException
                MessageBox.Show("I regret to inform you that there has been an error. " & vbNewLine _
                         & "If you see this message again, please contact technical support. " & vbNewLine _
                         & "Error Description: " & myerror.Message)
                conn.Dispose()
                AppEventLog(myerror, "")
            End Try
        Next

        ' Adding rows can leave a row selected, so the selection is cleared at the end.
        dgvDriveThruPendingOrder.ClearSelection()

    End Sub

    Private Sub btnDriveThruPayout_Click(sender As System.Object, e As System.EventArgs) Handles btnDriveThruPayout.Click
        method = "U"
        tabID = 0

        If dgvDriveThruPending.SelectedRows.Count > 0 AndAlso dgvDriveThruPending.SelectedRows(0).Index >= 0 Then

            ' Cart.UpdateTickets runs for the order before its tickets are read. bigTicket becomes
            ' the lowest-numbered unpaid ticket.
            orderID = dgvDriveThruPending.SelectedRows(0).Cells(0).Value
            Cart.UpdateTickets(orderID)

            SQL = "SELECT TOP 1 ticket FROM orders_tickets WHERE paid = 'N' AND order_id = " & orderID & " ORDER BY ticket "
            bigTicket = Query.SelectInteger(SQL, 0)
            ticket2 = 0
            ticket3 = 0
            ticket4 = 0

            Dim counter As Integer = 0
            ' Up to three other tickets are read, ordered by the paid flag and then by number, and
            ' put into ticket2 to ticket4 in that order. Slots with no row stay 0.
            SQL = "SELECT TOP 3 ticket FROM orders_tickets WHERE order_id = " & orderID & " AND ticket <> " & bigTicket & " ORDER BY paid, ticket"
            Try
                myConn = New SqlConnection(myConnString)
                myConn.Open()
                myCommand = New SqlCommand(SQL, myConn)
                myReader = myCommand.ExecuteReader

                While myReader.Read
                    counter = counter + 1
                    Select Case counter
                        Case 1
                            ticket2 = myReader.GetValue(0)
                        Case 2
                            ticket3 = myReader.GetValue(0)
                        Case 3
                            ticket4 = myReader.GetValue(0)
                        Case Else

                    End Select
                End While

                myReader.Close()
                myCommand.Dispose()
                myConn.Close()
            Catch ex As Exception
                AppEventLog(ex, SQL)
            Finally
                ' The connection is disposed whether or not the read failed. Errors are logged
                ' with the SQL text, and the method goes on with whatever tickets were read.
                myConn.Dispose()
            End Try

            ' Empty slots get new numbers above the order's highest ticket. Tickets 1 and 2, with
            ' bigTicket 1, give ticket2 = 2, ticket3 = 3 and ticket4 = 4. With no other tickets
            ' and a highest of 1, they become 2, 3 and 4.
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

            ' PopulateTickets runs after all four ticket numbers are set. Then the tickets panel
            ' replaces both pending panels.
            PopulateTickets()

            pnlTickets.Visible = True
            pnlTakeoutPending.Visible = False
            pnlDriveThruPending.Visible = False

        End If

    End Sub

End Class
