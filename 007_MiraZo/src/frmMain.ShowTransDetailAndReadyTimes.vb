' Fills the main form's transaction-detail panel for one invoice and handles that panel's buttons,
' along with the takeout and delivery ready-time buttons and their toggles. ShowTransDetail reads
' the order header from orders, the employee name, and the payments from two till tables. It also
' checks credit batching, then fills dgvTrans with item rows from pending_order and their option
' rows from pending_options, and binds orders_credit to dgvCredit. It saves the invoice in
' transInvoiceID, which the reprint handler later reads, so a transaction must be shown before a
' reprint. All database work shares the form's SQL, conn, myCommand and myReader fields with the
' Query helper.
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Text
Imports System.Drawing
Imports MySql.Data.MySqlClient
Imports GalleTia
Imports System.Security.Cryptography
Imports System.Deployment.Application
Imports System.Xml

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'show transaction details
    Public Sub ShowTransDetail(ByVal invoiceID As Integer)

        ' Hidden first so the button state from a previously shown invoice does not carry over; it
        ' is shown again only for voided orders further down.
        btnRering.Visible = False

        ' Every Query call below passes this same statement with a zero-based position in its
        ' SELECT list. For example, 11 is ticket, 7 is order_date and 12 is eod_status. Reordering
        ' the columns means renumbering every call. In SQL Server, + with a NULL part yields NULL
        ' for the whole name or address.
        SQL = "SELECT employee_id, order_id, terminal, " & _
            "billing_fname + ' ' + billing_lname AS name, order_address, " & _
            "order_city + ', ' + order_state + ' ' + order_zipcode AS order_address2, order_phone, order_date, " & _
            "method, grand_total, status, ticket, eod_status " & _
            "FROM orders WHERE invoice_id = '" & invoiceID & "'"

        Dim ticketNum As Integer = Query.SelectInteger(SQL, 11)

        lblInvoiceID.Text = invoiceID
        ' Kept in a form field because the credit grid query at the end and the reprint handler
        ' both use it.
        transInvoiceID = invoiceID
        Dim orderDate As String = Query.SelectString(SQL, 7)
        Dim eodStatus As String = Query.SelectString(SQL, 12)
        Dim orderStatus As String = Query.SelectString(SQL, 10)

        ' Void is offered only while eod_status is "O". A voided status or a batched credit
        ' payment can still hide it again further down.
        If (eodStatus = "O") Then
            btnVoid.Visible = True

        Else
            btnVoid.Visible = False

        End If

        ' order_date is read as a packed text value in year-month-day-hour-minute-second order.
        ' Mid is 1-based, so characters 1–4 are the year, 5–6 the month, 7–8 the day, and 9–14 the
        ' time.
        lblDate.Text = Mid(orderDate, 5, 2) & "/" & Mid(orderDate, 7, 2) & "/" & Mid(orderDate, 1, 4)
        lblTime.Text = Mid(orderDate, 9, 2) & ":" & Mid(orderDate, 11, 2) & ":" & Mid(orderDate, 13, 2)
        lblCustomerName.Text = Query.SelectString(SQL, 3)
        lblPhone.Text = Query.SelectString(SQL, 6)
        lblCustomerAdd.Text = Query.SelectString(SQL, 4)
        lblCustomerAdd2.Text = Query.SelectString(SQL, 5)
        lblGrandTotal.Text = String.Format("{0:c}", Query.SelectDecimal(SQL, 9))

        Dim employeeID As Integer = Query.SelectInteger(SQL, 0)

        transOrderID = Query.SelectInteger(SQL, 1)

        ' The label shows the ID through Order.DisplayOrderID, while the raw value stays in
        ' transOrderID for the pending_order lookup.
        lblOrderID.Text = Order.DisplayOrderID(transOrderID)
        lblTicket.Text = ticketNum

        Dim methodSQL As String = Query.SelectString(SQL, 8)

        ' A voided order cannot be voided again, so Void is swapped for the Rering button.
        If (orderStatus = "V") Then
            btnVoid.Visible = False
            btnRering.Visible = True
        End If


        lblTerminal.Text = Query.SelectString(SQL, 2)

        ' First and last names are stored encrypted. DECRYPTBYPASSPHRASE returns varbinary, so
        ' each part is converted to varchar before being joined with a space.
        SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name FROM employees WHERE employee_id = '" & employeeID & "'"
        lblEmployee.Text = Query.SelectString(SQL, 0)

        Dim orderCash As Decimal
        Dim orderCheck As Decimal
        Dim orderCredit As Decimal
        Dim orderGift As Decimal
        Dim orderCert As Decimal
        Dim orderEBT As Decimal

        ' Each tender total adds this invoice's row in tills_register_trans to its row in
        ' tills_employees. For example, cash 10.00 in one table and 5.00 in the other shows
        ' $15.00.
        SQL = "SELECT cash_paid, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid FROM tills_register_trans WHERE invoice_id = '" & invoiceID & "'"
        orderCash = Query.SelectDecimal(SQL, 0)
        orderCredit = Query.SelectDecimal(SQL, 1)
        orderCheck = Query.SelectDecimal(SQL, 2)
        orderGift = Query.SelectDecimal(SQL, 3)
        orderCert = Query.SelectDecimal(SQL, 4)
        orderEBT = Query.SelectDecimal(SQL, 5)

        SQL = "SELECT cash_paid, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid FROM tills_employees WHERE invoice_id = '" & invoiceID & "'"
        orderCash += Query.SelectDecimal(SQL, 0)
        orderCredit += Query.SelectDecimal(SQL, 1)
        orderCheck += Query.SelectDecimal(SQL, 2)
        orderGift += Query.SelectDecimal(SQL, 3)
        orderCert += Query.SelectDecimal(SQL, 4)
        orderEBT += Query.SelectDecimal(SQL, 5)

        lblCash.Text = String.Format("{0:c}", orderCash)
        lblCredit.Text = String.Format("{0:c}", orderCredit)
        lblCheck.Text = String.Format("{0:c}", orderCheck)
        lblGiftcard.Text = String.Format("{0:c}", orderGift)
        lblGiftCert.Text = String.Format("{0:c}", orderCert)
        lblEBT.Text = String.Format("{0:c}", orderEBT)

        ' A credit payment that orders_credit marks as batched ("Y") can no longer be voided from
        ' here, even when the end-of-day status allowed it above.
        If orderCredit > 0 Then
            SQL = "SELECT batched FROM orders_credit WHERE invoice_id = '" & invoiceID & "'"
            Dim batched As String = Query.SelectString(SQL, 0)

            If batched = "Y" Then
                btnVoid.Visible = False
            End If

        End If


        ' Status codes map to display text. Any other code leaves lblStatus with whatever text it
        ' already had.
        If orderStatus = "C" Then
            lblStatus.Text = "Completed"
        ElseIf orderStatus = "X" Then
            lblStatus.Text = "Cancelled"
        ElseIf orderStatus = "F" Then
            lblStatus.Text = "Delivery Failed"
        ElseIf orderStatus = "V" Then
            lblStatus.Text = "Voided"
        ElseIf orderStatus = "P" Then
            lblStatus.Text = "Pending"
        End If


        ' Same mapping for the order method. An unmatched code leaves lblMethod unchanged.
        If methodSQL = "D" Then
            lblMethod.Text = "Dine In"

        ElseIf methodSQL = "T" Then
            lblMethod.Text = "Takeout"

        ElseIf methodSQL = "V" Then
            lblMethod.Text = "Delivery"

        ElseIf methodSQL = "L" Then
            lblMethod.Text = "Table Order"

        ElseIf methodSQL = "B" Then
            lblMethod.Text = "Bar Order"

        ElseIf methodSQL = "F" Then
            lblMethod.Text = "For Here"

        ElseIf methodSQL = "G" Then
            lblMethod.Text = "To Go"

        ElseIf methodSQL = "U" Then
            lblMethod.Text = "Drive Thru"

        End If

        ' The grid must start empty, because rowCount below assumes that row indexes count up from
        ' zero.
        dgvTrans.Rows.Clear()

        ' Staging table for the item rows. It is filled from one open reader first, and the option
        ' queries run afterward for each staged row.
        Dim transCart As DataTable = New DataTable()

        transCart.Columns.Add("Unique ID")
        transCart.Columns.Add("remove")
        transCart.Columns.Add("QTY")
        transCart.Columns.Add("Item Name")
        transCart.Columns.Add("Price")
        transCart.Columns.Add("Total")
        transCart.Columns.Add("Item ID")

        ' Items are matched on both the order ID and the ticket number read from orders.
        SQL = "SELECT unique_id, quantity, item_name, price, itemID" & _
            " FROM pending_order" & _
            " WHERE id = '" & transOrderID & "' AND " & _
            "ticket = '" & ticketNum & "'"


        Dim optionsTotal As Decimal
        Dim isSpecial As Integer

        Try
            conn = New SqlConnection(myConnString)
            conn.Open()

            myCommand = New SqlCommand(SQL, conn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read

                ' Totals the option prices attached to this item's unique_id through a separate
                ' Query call, while the outer reader stays open.
                SQL = "SELECT sum(price) AS total_price FROM pending_options WHERE unique_id = '" & myReader.GetValue(0) & "'"
                optionsTotal = Query.SelectDecimal(SQL, 0)

                isSpecial = myReader.GetValue(4)


                Dim dr As DataRow = transCart.NewRow()
                dr(0) = myReader.GetValue(0) 'uniqueID
                dr(2) = myReader.GetValue(1) 'qty
                dr(3) = myReader.GetValue(2) 'item_NAme
                dr(4) = myReader.GetValue(3) 'Price
                ' Line total is quantity times (unit price plus option total). For example, qty 2,
                ' price 4.50 and options 1.25 give 2 × 5.75 = 11.50.
                dr(5) = myReader.GetValue(1) * (myReader.GetValue(3) + optionsTotal)
                dr(6) = myReader.GetValue(4) 'itemid


                transCart.Rows.Add(dr)
            End While

            myReader.Close()
            myCommand.Dispose()
            conn.Close()
            conn.Dispose()

        Catch ex As SqlException

            MessageBox.Show("I regret to inform you that there has been an error. " & vbNewLine & "If you see this message again, please contact technical support. " & vbNewLine & "Error Description: " & ex.Message)
            ErrorLog.AppEventLog(ex, "")
            conn.Dispose()
        End Try

        ' Tracks the grid index of the next row to be added, so the option rows can be styled
        ' right after they are added.
        Dim rowCount As Integer = 0

        For Each row As DataRow In transCart.Rows

            ' The item's unique ID as an integer, used to find its option rows.
            Dim row2 As Integer = row(0)

            ' The parent row carries "X" in the remove column, and every column comes from the
            ' staged row.
            Dim cartRow As String() = {row(0), "X", row(2), row(3), row(4), row(5), row(6)}
            dgvTrans.Rows.Add(cartRow)

            rowCount += 1

            ' First option pass: options whose menu type is 'S', plus options with optionid 0.
            ' These are listed directly under the item before the 'O' options.
            SQL = "SELECT unique_id, option_name, price FROM pending_options WHERE unique_id = '" & row2 & "' AND (optionID IN (SELECT option_id FROM menu_options WHERE option_type = 'S') or optionid = '0')"

            Try
                conn = New SqlConnection(myConnString)
                conn.Open()

                myCommand = New SqlCommand(SQL, conn)
                myReader = myCommand.ExecuteReader()
                While myReader.Read
                    ' Option rows leave the remove, qty and total cells empty and repeat the
                    ' parent's item ID in the last column.
                    Dim row3() As String = {myReader.GetValue(0), Nothing, Nothing, myReader.GetValue(1), myReader.GetValue(2), Nothing, row(6)}
                    dgvTrans.Rows.Add(row3)

                    ' rowCount equals the index of the row just added, so only option rows get the
                    ' theme text color and bold font, which sets them apart from item rows.
                    dgvTrans.Rows(rowCount).DefaultCellStyle.ForeColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("textColor"))
                    dgvTrans.Rows(rowCount).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

                    rowCount += 1
                End While

                myReader.Close()
                myCommand.Dispose()
                conn.Close()
                conn.Dispose()

            Catch ex As SqlException

                MessageBox.Show("I regret to inform you that there has been an error. " & vbNewLine & "If you see this message again, please contact technical support. " & vbNewLine & "Error Description: " & ex.Message)
                ErrorLog.AppEventLog(ex, "")
                conn.Dispose()
            End Try


            ' Second option pass: options of menu type 'O', which also carry a modifier column.
            SQL = "SELECT unique_id, option_name, price, modifier FROM pending_options WHERE unique_id = '" & row2 & "' AND optionID IN (SELECT option_id FROM menu_options WHERE option_type = 'O')"

            Try
                conn = New SqlConnection(myConnString)
                conn.Open()

                myCommand = New SqlCommand(SQL, conn)
                myReader = myCommand.ExecuteReader()
                While myReader.Read
                    Dim modi As String = ""
                    ' A non-empty modifier is put in front of the option name between dashes, so
                    ' modifier "No" with option "Onions" shows "-No- Onions".
                    If myReader.GetString(3) <> "" Then
                        modi = "-" & myReader.GetString(3) & "- "
                    Else

                    End If

                    Dim row3() As String = {myReader.GetValue(0), Nothing, Nothing, modi & myReader.GetValue(1), myReader.GetValue(2), Nothing, row(6)}
                    dgvTrans.Rows.Add(row3)

                    dgvTrans.Rows(rowCount).DefaultCellStyle.ForeColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("textColor"))
                    dgvTrans.Rows(rowCount).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

                    rowCount += 1
                End While

                myReader.Close()
                myCommand.Dispose()
                conn.Close()
                conn.Dispose()

            Catch ex As SqlException

                MessageBox.Show("I regret to inform you that there has been an error. " & vbNewLine & "If you see this message again, please contact technical support. " & vbNewLine & "Error Description: " & ex.Message)
                ErrorLog.AppEventLog(ex, "")
                conn.Dispose()

            End Try

        Next

        ' The subtotal, tax and total labels come from the Cart helpers over the form's cartItems
        ' and cartOptions for orderID. They are computed separately from lblGrandTotal, which was
        ' read from orders.
        Cart.LoadCart(cartItems, cartOptions, orderID)

        lblSubtotal.Text = Cart.GetSubTotal(orderID, cartItems, cartOptions, 1, False)
        lblTaxTotal.Text = Cart.GetTaxTotal(orderID, cartItems, cartOptions, 1)
        lblTotal.Text = Cart.GetGrandTotal(orderID, cartItems, cartOptions, 1)

        dgvTrans.ClearSelection()

        ' The column aliases become the headers of dgvCredit. The invoice is joined into the query
        ' unquoted.
        SQL = "SELECT trans_id AS 'Trans ID', amount AS 'Amount', tip AS 'Tip' FROM orders_credit WHERE invoice_id = " & transInvoiceID

        Dim creditTrans As New DataTable
        creditTrans = Query.SelectAll(SQL)
        With dgvCredit
            .DataSource = creditTrans
        End With

    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick



    End Sub


    ''' <summary>
    ''' When override_times is "Y", the password dialog must return OK before anything changes. The
    ''' Finally block disposes the dialog whether or not it was confirmed.
    ''' </summary>
    Private Sub btnShowTakeout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        If (Query.GetSetting("override_times", "settings_pos", False, "") = "Y") Then
            Dim frm As New frmPassword("Changes settings.", 0, "Main", "times", True, "")
            frm.formLogin = formLogin
            frm.formMain = Me
            Try
                If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            Finally
                frm.Dispose()
            End Try
        End If

        ' Hides the order, cart and pending panels and their send buttons, leaving btnCurrentOrder
        ' as the way back.
        pnlCustomer.Visible = False
        pnlDineIn.Visible = False
        pnlCPanel.Visible = False
        pnlOrderType.Visible = False
        pnlPendingOrders.Visible = False
        pnlTakeoutPending.Visible = False
        pnlDriveThruPending.Visible = False
        pnlDrivePending.Visible = False
        pnlDrivePending.Visible = False
        pnlDelivery.Visible = False
        pnlOrder.Visible = False
        btnSaveOrder.Visible = False
        btnSendForHere.Visible = False
        btnSendDT.Visible = False
        btnSendKit.Visible = False
        btnCurrentOrder.Visible = True
        pnlCart.Visible = False
    End Sub

    ''' <summary>
    ''' Same flow as the takeout handler: an optional password gate, then the same panels hidden.
    ''' </summary>
    Private Sub btnShowDelivery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        If (Query.GetSetting("override_times", "settings_pos", False, "") = "Y") Then
            Dim frm As New frmPassword("Changes settings.", 0, "Main", "times", True, "")
            frm.formLogin = formLogin
            frm.formMain = Me
            Try
                If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            Finally
                frm.Dispose()
            End Try
        End If

        pnlCustomer.Visible = False
        pnlDineIn.Visible = False
        pnlCPanel.Visible = False
        pnlOrderType.Visible = False
        pnlPendingOrders.Visible = False
        pnlTakeoutPending.Visible = False
        pnlDriveThruPending.Visible = False
        pnlDrivePending.Visible = False
        pnlDrivePending.Visible = False
        pnlDelivery.Visible = False
        pnlOrder.Visible = False
        btnSaveOrder.Visible = False
        btnSendForHere.Visible = False
        btnSendDT.Visible = False
        btnSendKit.Visible = False
        btnCurrentOrder.Visible = True
        pnlCart.Visible = False
    End Sub


    Private Sub btn10t_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Each ready-time button writes a fixed number of minutes as text into the takeout column.
        ' With no WHERE clause, every row of settings_time is updated.
        SQL = "UPDATE settings_time SET takeout = '10'"
        Query.NonQuery(SQL)

    End Sub

    Private Sub btn15t_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SQL = "UPDATE settings_time SET takeout = '15'"
        Query.NonQuery(SQL)

    End Sub

    Private Sub btn20t_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SQL = "UPDATE settings_time SET takeout = '20'"
        Query.NonQuery(SQL)

    End Sub

    Private Sub btn30t_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SQL = "UPDATE settings_time SET takeout = '30'"
        Query.NonQuery(SQL)

    End Sub

    Private Sub btn40t_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SQL = "UPDATE settings_time SET takeout = '40'"
        Query.NonQuery(SQL)

    End Sub

    Private Sub btn50t_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SQL = "UPDATE settings_time SET takeout = '50'"
        Query.NonQuery(SQL)

    End Sub

    Private Sub btn60t_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SQL = "UPDATE settings_time SET takeout = '60'"
        Query.NonQuery(SQL)

    End Sub

    Private Sub btn75t_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SQL = "UPDATE settings_time SET takeout = '75'"
        Query.NonQuery(SQL)

    End Sub

    Private Sub btn90t_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SQL = "UPDATE settings_time SET takeout = '90'"
        Query.NonQuery(SQL)

    End Sub

    Private Sub btn120t_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SQL = "UPDATE settings_time SET takeout = '120'"
        Query.NonQuery(SQL)

    End Sub

    Private Sub btn10d_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Delivery counterpart of the takeout buttons, writing to the delivery column of every
        ' settings_time row.
        SQL = "UPDATE settings_time SET delivery = '10'"
        Query.NonQuery(SQL)

    End Sub

    Private Sub btn15d_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SQL = "UPDATE settings_time SET delivery = '15'"
        Query.NonQuery(SQL)

    End Sub

    Private Sub btn20d_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SQL = "UPDATE settings_time SET delivery = '20'"
        Query.NonQuery(SQL)

    End Sub

    Private Sub btn30d_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SQL = "UPDATE settings_time SET delivery = '30'"
        Query.NonQuery(SQL)

    End Sub

    Private Sub btn40d_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SQL = "UPDATE settings_time SET delivery = '40'"
        Query.NonQuery(SQL)

    End Sub

    Private Sub btn50d_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SQL = "UPDATE settings_time SET delivery = '50'"
        Query.NonQuery(SQL)

    End Sub

    Private Sub btn60d_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SQL = "UPDATE settings_time SET delivery = '60'"
        Query.NonQuery(SQL)

    End Sub

    Private Sub btn75d_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SQL = "UPDATE settings_time SET delivery = '75'"
        Query.NonQuery(SQL)

    End Sub

    Private Sub btn90d_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SQL = "UPDATE settings_time SET delivery = '90'"
        Query.NonQuery(SQL)

    End Sub

    Private Sub btn120d_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SQL = "UPDATE settings_time SET delivery = '120'"
        Query.NonQuery(SQL)

    End Sub

    Private Sub btnTakeoutToggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Reads the current takeout flag from settings_pos and writes the opposite value. The
        ' takeout button's visibility follows the new value.
        If Query.GetSetting("takeout", "settings_pos", False, "") = "Y" Then
            btnTakeout.Visible = False
            SQL = "UPDATE settings_pos SET takeout = 'N'"
            Query.NonQuery(SQL)
        Else
            btnTakeout.Visible = True
            SQL = "UPDATE settings_pos SET takeout = 'Y'"
            Query.NonQuery(SQL)
        End If

    End Sub

    Private Sub btnDeliveryToggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The current state comes from this station's My.Settings.station_delivery rather than
        ' from settings_pos. The local setting, the button and the database flag are all set to
        ' the flipped value.
        If My.Settings.station_delivery Then
            My.Settings.station_delivery = False
            btnDelivery.Visible = False
            SQL = "UPDATE settings_pos SET delivery = 'N'"
            Query.NonQuery(SQL)
        Else
            My.Settings.station_delivery = True
            btnDelivery.Visible = True
            SQL = "UPDATE settings_pos SET delivery = 'Y'"
            Query.NonQuery(SQL)
        End If

    End Sub


    Private Sub pnlButtons_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlButtons.Paint

    End Sub

    Private Sub Button11_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Closes the transaction panel.
    ''' </summary>
    Private Sub Button93_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button93.Click
        pnlTransaction.Visible = False
    End Sub

    Private Sub Button90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button90.Click

        ' Scrolls dgvTrans up one row. The check stops it at the first row.
        Dim x As Integer = dgvTrans.FirstDisplayedScrollingRowIndex

        If x > 0 Then
            dgvTrans.FirstDisplayedScrollingRowIndex = x - 1
        End If

    End Sub

    Private Sub Button89_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button89.Click

        ' Scrolls down one row, stopping before the index would pass the last row.
        Dim x As Integer = dgvTrans.FirstDisplayedScrollingRowIndex

        If x < dgvTrans.Rows.Count - 1 Then
            dgvTrans.FirstDisplayedScrollingRowIndex = x + 1
        End If

    End Sub

    'reprint the receipt of the shown transaction
    Private Sub Button91_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReprintReceipts.Click

        ' Runs only when this station has a printer configured. It resends the receipt text stored
        ' in orders_receipts for the invoice last shown by ShowTransDetail.
        If My.Settings.station_printer <> "" Then
            SQL = "SELECT receiptR FROM orders_receipts WHERE invoice_id = '" & transInvoiceID & "'"
            Dim receipt As String = Query.SelectString(SQL, 0)

            Dim printer As New MELRATRA.Printer(myConnString)

            Dim pStatus = printer.Print(My.Settings.station_printer, receipt, My.Settings.terminal, "", "Y", 0)

            ' Print returns a status string, and any non-empty value is shown to the user.
            If Not pStatus = "" Then
                MessageBox.Show(pStatus)
            End If
        End If

    End Sub


End Class
