' Builds printable receipt text for scheduled orders and refunds, and queues unsent order items
' for kitchen display stations, as members of the partial Orders class. The receipt builders read
' settings, table, employee and customer rows through the shared mQuery helper. They join
' ESC-prefixed printer control codes and text into one string, which they return for the caller to
' print. The two KDS routines read unprinted pending_order rows and insert one orders_kds_items
' row per item. Every method reuses the class-level mSQL, mConn, mCommand and mReader fields, so
' each call overwrites what an earlier call left in them.
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class Orders

    ''' <summary>
    ''' Returns the whole scheduled-ticket receipt as a string typed as Object. The chars argument
    ''' is the line width that MakePrintString uses to set a left label and a right value on one
    ''' line. The order is also registered in orders_lookup as a side effect.
    ''' </summary>
    Public Function CreateTicketScheduled(ByVal chars As Integer, ByVal orderID As Integer, ByVal ticketID As Integer, ByVal taxRate As Decimal, ByVal terminal As String, ByVal employeeID As Integer, Optional ByVal tableID As Integer = 0, Optional ByVal setSubTotal As Decimal = 0, Optional ByVal setTaxTotal As Decimal = 0, Optional ByVal setGrandTotal As Decimal = 0, Optional ByVal gratuityRate As Decimal = 0, Optional ByVal customerID As Integer = 0) As Object
        Dim address1, address2 As String
        Dim itemCount As Integer
        Dim discount As Decimal
        Dim discountLine As String = Nothing
        Dim serverName As String
        ' A one-character string holding character 27 starts every printer control code in the
        ' receipt, such as centering, size, bold and normal.
        Dim ESC As New FixedLengthString(1)
        ESC.Value = Chr(27)
        Dim gratuityLine As String = Nothing
        Dim lookupID As Integer
        Dim method As String
        ' The lookup method is "L" for orders tied to a table and "B" when tableID is 0; it is
        ' stored with the new lookup row.
        If tableID <> 0 Then
            method = "L"
        Else
            method = "B"
        End If
        Dim showOptions, receiptLine, receipt, terminalLine, restName, dateTime, subTotal, subTotalLine, tableNumber, taxTotal As String
        Dim taxLines As String = Nothing
        Dim grandTotal, totalLine, customerName As String
        Dim cart As Cart
        Dim gratuityCart As Cart
        Dim coupons As String

        'Add the order to the lookup table if it is not there yet
        mSQL = "SELECT lookup_id FROM orders_lookup WHERE order_id = '" & orderID & "' AND ticket_id = '" & ticketID & "' AND status = 'O'"
        ' A result of 0 means there is no open lookup row for this order and ticket, so one is
        ' created; an existing row is left as it is.
        If mQuery.SelectInteger(mSQL, 0) = 0 Then
            mSQL = "SELECT MAX(lookup_id) FROM orders_lookup WHERE eod_status = 'O'"
            ' The new lookup_id is one past the highest id among rows whose eod_status is 'O'. For
            ' example, a maximum of 41 gives 42.
            lookupID = mQuery.SelectInteger(mSQL, 0) + 1
            mSQL = "INSERT INTO orders_lookup (lookup_id, order_id, ticket_id, method, table_id) VALUES ('" & _
                lookupID & "','" & orderID & "','" & ticketID & "','" & method & "','" & tableID & "')"
            mQuery.NonQuery(mSQL)
        End If

        'Header
        mSQL = "SELECT restName, CONCAT(address1, ' ', address2) AS address1, CONCAT(city, ', ', state, ' ', zipcode) AS address2, show_options, receiptLine FROM settings_pos"
        ' The same settings query runs once per column read, five times in all.
        restName = mQuery.SelectString(mSQL, 0)
        address1 = mQuery.SelectString(mSQL, 1)
        address2 = mQuery.SelectString(mSQL, 2)
        showOptions = mQuery.SelectString(mSQL, 3)
        receiptLine = mQuery.SelectString(mSQL, 4)
        receipt = ESC.Value & "|cA" & ESC.Value & "|4C***** SCHEDULED ORDER *****" & vbCrLf
        receipt &= ESC.Value & "|N" & ESC.Value & "|cA" & ESC.Value & "|bC"
        If mQuery.GetSetting("print_address") = "Y" Then
            receipt &= restName & vbCrLf & address1 & vbCrLf & address2 & vbCrLf & mQuery.GetSetting("restPhone") & vbCrLf & vbCrLf
        End If

        'Table and server
        mSQL = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
        tableNumber = mQuery.SelectString(mSQL, 0)
        mSQL = "SELECT AES_DECRYPT(fname,'" & My.Settings.aesKey & "') AS name FROM employees WHERE employee_id IN (SELECT server_id FROM tables_info WHERE table_id = '" & tableID & "')"
        serverName = mQuery.SelectString(mSQL, 0)
        ' The table number and server name are queried even when tableID is 0, but they are only
        ' printed for table orders.
        If tableID <> 0 Then
            receipt &= ESC.Value & "|N" & MakePrintString(chars, "Table #: " & tableNumber, "Server: " & serverName)
        End If
        receipt &= vbCrLf & vbCrLf

        'Customer
        If customerID <> 0 Then
            ' Customer first and last names are stored encrypted and are decrypted inside MySQL
            ' with the application's AES key before being joined with a space.
            mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'),' ',AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name FROM customers WHERE customer_id = '" & customerID & "'"
            customerName = mQuery.SelectString(mSQL, 0)
            receipt &= ESC.Value & "|NCustomer: " & customerName & vbCrLf & vbCrLf
        End If

        ' When the connection string contains the trainer database name, a centered TRAINING MODE
        ' banner is added and the print style is reset to normal.
        If InStr(mConnString, "melratra_trainer") <> 0 Then
            receipt &= vbCrLf & ESC.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & ESC.Value & "|N"
        End If

        ' Both the receipt text and itemCount go to ShowReceiptItems. Nothing else in this method
        ' sets itemCount before it is printed under the totals.
        ShowReceiptItems(orderID, ticketID, receipt, itemCount, chars)

        'Totals
        If setGrandTotal <> 0 And setSubTotal <> 0 And setTaxTotal <> 0 Then
            subTotal = String.Format("{0:c}", setSubTotal)
            taxTotal = String.Format("{0:c}", setTaxTotal)
            taxLines = MakePrintString(chars, "          Tax:", taxTotal) & vbCrLf
            grandTotal = String.Format("{0:c}", setGrandTotal)
        Else
            cart = New Cart(mConnString)
            subTotal = String.Format("{0:c}", cart.GetSubTotal(orderID, ticketID, False, 0))
            mSQL = "SELECT taxcode_id, taxrate FROM menu_taxcodes"
            ' If the query fails, the error is logged and passed on, so no receipt without its tax
            ' lines is printed.
            Try
                mConn = New MySqlConnection(mConnString)
                mConn.Open()
                mCommand = New MySqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader
                Do While mReader.Read
                    ' One line is printed per tax code that has a nonzero total on this ticket. A
                    ' code whose rate is 0 always gets a line, so it would print "Tax (0%):
                    ' $0.00".
                    If cart.GetTaxCodeTotal(orderID, ticketID, mReader.GetValue(0)) <> 0 Or mReader.GetValue(1) = 0 Then
                        taxLines &= MakePrintString(chars, "          Tax (" & mReader.GetDecimal(1) & "%):", Format(cart.GetTaxCodeTotal(orderID, ticketID, mReader.GetValue(0)), "c")) & vbCrLf
                    End If
                Loop
                mReader.Close()
                mConn.Close()
                mConn.Dispose()
            Catch ex As MySqlException
                mConn.Dispose()
                ErrorLog.AppEventLog(ex, "")
                Throw
            End Try
            ' The grand total and discount are taken from the same Cart instance after the tax
            ' lines are built.
            grandTotal = String.Format("{0:c}", cart.GetGrandTotal(orderID, taxRate, ticketID, "menu_", False))
            discount = cart.getDiscount(orderID, ticketID)
        End If

        subTotalLine = MakePrintString(chars, "          Sub-total:", subTotal)
        If tableID <> 0 Then
            ' A gratuity applies only to table orders whose orders_tickets row has gratuity set to
            ' 'Y'.
            mSQL = "SELECT gratuity FROM orders_tickets WHERE order_id = '" & orderID & "' AND ticket = '" & ticketID & "'"
            If mQuery.SelectString(mSQL, 0) = "Y" Then
                gratuityCart = New Cart(mConnString)
                gratuityLine = MakePrintString(chars, "          Gratuity:", String.Format("{0:c}", gratuityCart.GetGratuity(orderID, taxRate, ticketID, gratuityRate))) & vbCrLf
                ' grandTotal is already a currency-formatted string here. VB's implicit conversion
                ' turns it back into a number before GetGratuity is added and the sum is formatted
                ' again.
                grandTotal = String.Format("{0:c}", grandTotal + gratuityCart.GetGratuity(orderID, taxRate, ticketID, gratuityRate))
            End If
        End If
        totalLine = MakePrintString(chars, "          Total:", grandTotal)
        If discount > 0 Then
            discountLine = MakePrintString(chars, "          Discount:", String.Format("{0:c}", discount)) & vbCrLf
        End If

        ' Lines that were never assigned are Nothing, which concatenates as an empty string. This
        ' lets the discount and gratuity lines drop out without separate checks.
        receipt &= vbCrLf & subTotalLine & vbCrLf & discountLine & taxLines & gratuityLine & totalLine & vbCrLf & vbCrLf
        receipt &= ESC.Value & "|cATotal Items: " & itemCount & vbCrLf & vbCrLf

        'Coupons
        If discount > 0 Then
            coupons = ESC.Value & "|bC" & ESC.Value & "|uCCoupons Used" & vbCrLf
            mSQL = "SELECT title FROM coupons_advanced WHERE coupon_id IN (SELECT coupon_id FROM orders_coupons WHERE order_id = " & orderID & " AND ticket_id = " & ticketID & ")"
            Try
                mConn = New MySqlConnection(mConnString)
                mConn.Open()
                mCommand = New MySqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader
                Do While mReader.Read
                    coupons &= ESC.Value & "|N" & mReader.GetString(0) & vbCrLf
                Loop
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                mConn.Dispose()
                ErrorLog.AppEventLog(ex, mSQL)
            End Try
            receipt = receipt & coupons & vbCrLf & vbCrLf
        End If

        'Footer
        terminalLine = "Term: " & terminal
        ' The "g" format gives the general short date and short time of the moment the receipt is
        ' built.
        dateTime = Format(Now, "g")
        ' The footer puts the terminal on the left and the time on the right, followed by the
        ' receiptLine text from settings_pos.
        receipt &= MakePrintString(chars, terminalLine, dateTime) & vbCrLf & vbCrLf & receiptLine & vbCrLf & vbCrLf
        Return receipt
    End Function

    ''' <summary>
    ''' Returns one string that holds a customer copy followed by a store copy. Each copy ends with
    ''' the ESC|fP control code, so the copies come out separately.
    ''' </summary>
    Public Function CreateRefundReceipt(ByVal amount As Decimal, ByVal [type] As String, ByVal terminal As String, ByVal managerID As Integer, ByVal chars As Integer) As Object
        Dim address1, address2 As String
        Dim ESC As New FixedLengthString(1)
        ESC.Value = Chr(27)
        mSQL = "SELECT restName, CONCAT(address1, ' ', address2) AS address1, CONCAT(city, ', ', state, ' ', zipcode) AS address2, show_options, receiptLine FROM settings_pos"
        Dim managerName, showOptions, receipt, terminalLine As String
        Dim restName As String = mQuery.SelectString(mSQL, 0)
        address1 = mQuery.SelectString(mSQL, 1)
        address2 = mQuery.SelectString(mSQL, 2)
        showOptions = mQuery.SelectString(mSQL, 3)
        receipt = ESC.Value & "|cA" & ESC.Value & "|bC"
        ' The print_address setting controls only the customer copy header. The store copy header
        ' below always includes the name, address and phone.
        If mQuery.GetSetting("print_address") = "Y" Then
            receipt &= restName & vbCrLf & address1 & vbCrLf & address2 & vbCrLf & mQuery.GetSetting("restPhone") & vbCrLf & vbCrLf
        End If
        Dim dateTime As String
        receipt = receipt & ESC.Value & "|4CREFUND" & ESC.Value & "|N" & vbCrLf & vbCrLf
        If InStr(mConnString, "melratra_trainer") <> 0 Then
            receipt &= vbCrLf & ESC.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & ESC.Value & "|N"
        End If

        ' Only the manager's first name is decrypted and printed.
        mSQL = "SELECT AES_DECRYPT(fname,'" & My.Settings.aesKey & "') AS name FROM employees WHERE employee_id = '" & managerID & "'"
        managerName = mQuery.SelectString(mSQL, 0)

        'Customer copy
        receipt = receipt & "Refund Amount: " & String.Format("{0:c}", amount) & vbCrLf & "Refund Type: " & [type] & vbCrLf & "Manager: " & managerName & vbCrLf & vbCrLf
        terminalLine = "Terminal #: " & terminal
        dateTime = Format(Now, "g")
        ' The store copy reuses the same terminalLine and dateTime strings, so both copies show an
        ' identical time.
        receipt &= MakePrintString(chars, terminalLine, dateTime) & vbCrLf & vbCrLf & ESC.Value & "|cA" & "CUSTOMER COPY" & ESC.Value & "|fP"

        'Store copy
        receipt &= ESC.Value & "|cA" & ESC.Value & "|bC" & restName & vbCrLf & address1 & vbCrLf & address2 & vbCrLf & mQuery.GetSetting("restPhone") & vbCrLf & vbCrLf & ESC.Value & "|4C" & "REFUND" & ESC.Value & "|N" & vbCrLf & vbCrLf
        receipt = receipt & "Refund Amount: " & String.Format("{0:c}", amount) & vbCrLf & "Refund Type: " & [type] & vbCrLf & "Manager: " & managerName & vbCrLf & vbCrLf
        receipt &= MakePrintString(chars, terminalLine, dateTime) & vbCrLf & vbCrLf & ESC.Value & "|cA" & "STORE COPY" & ESC.Value & "|fP"
        Return receipt
    End Function

    'Send items to kitchen display if they need to be displayed
    Public Sub SendKDS(ByVal orderID As Integer, ByVal method As String, ByVal station As Integer, ByVal orderNum As String, ByVal order_suffix As Integer)
        ' Selects this order's unprinted items whose menu item routes to this station through
        ' either kds1 or kds2.
        mSQL = "SELECT unique_id, itemID, isApp FROM pending_order " & _
            "WHERE id = '" & orderID & "' AND printed != 'Y' AND itemID IN (SELECT item_id FROM menu_items " & _
            "WHERE kds1 = '" & station & "' OR kds2 = '" & station & "')"
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader
            Do While mReader.Read
                'Insert the information into the KDS order table
                mSQL = "INSERT INTO orders_kds_items (order_id, unique_id, kds_station, method, order_num, isApp, order_suffix) VALUES ('" & _
                    orderID & "','" & mReader.GetValue(0) & "','" & station & "','" & MySqlHelper.EscapeString(method) & "','" & MySqlHelper.EscapeString(orderNum) & "','" & mReader.GetString(2) & "','" & order_suffix & "')"
                ' The insert and the printed check go through mQuery while mReader is still open
                ' on the item query.
                mQuery.NonQuery(mSQL)

                'Set the pending order to "printed"
                mSQL = "SELECT unique_id FROM pending_order WHERE unique_id = '" & mReader.GetValue(0) & "' " & _
                            "AND itemID IN (SELECT item_id FROM menu_items WHERE kds1 <= '" & station & "' AND kds2 <= '" & station & "') " & _
                            "AND printer1 = '0' AND printer2 = '0'"
                ' An item is marked printed only when both KDS columns are at or below this
                ' station and neither printer column is used. For example, an item with kds1 = 1
                ' and kds2 = 2 stays unprinted when sent to station 1 and is marked when sent to
                ' station 2.
                If mQuery.SelectInteger(mSQL, 0) <> 0 Then
                    mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & mReader.GetValue(0) & "'"
                    mQuery.NonQuery(mSQL)
                End If
            Loop
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As MySqlException
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try
    End Sub

    'Send items to kitchen display if they need to be displayed
    Public Sub SendKDSExpo(ByVal orderID As Integer, ByVal method As String, ByVal orderNum As String, ByVal order_suffix As Integer)
        'Get all unique items that need to be displayed
        mSQL = "SELECT unique_id, itemID, isApp FROM pending_order " & _
            "WHERE id = '" & orderID & "' AND printed != 'Y' AND itemID IN (SELECT item_id FROM menu_items " & _
            "WHERE (kds1 != '0' OR kds2 != '0') AND (kds1 != '3' AND kds2 != '3'))"
        ' Picks unprinted items routed to at least one KDS station where neither kds column equals
        ' 3.
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader
            Do While mReader.Read
                'Insert the information into the KDS order table
                mSQL = "INSERT INTO orders_kds_items (order_id, unique_id, kds_station, method, order_num, isApp, order_suffix) VALUES ('" & _
                    orderID & "','" & mReader.GetValue(0) & "','" & mQuery.GetSettingNum("kds_expo") & "','" & MySqlHelper.EscapeString(method) & "','" & MySqlHelper.EscapeString(orderNum) & "','" & mReader.GetString(2) & "','" & order_suffix & "')"
                ' Every row is sent to the station number read from the kds_expo setting, which is
                ' looked up again for each item. This routine does not change the printed flag in
                ' pending_order.
                mQuery.NonQuery(mSQL)
            Loop
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As MySqlException
            ' As in SendKDS, errors are logged and not passed on to the caller.
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try
    End Sub
End Class
