' Records point-of-sale orders in a MySQL database by building SQL text and running it through a
' Query helper, and also builds the text of a kitchen end slip. The ID methods insert a row for a
' terminal and then read back the highest ID stored for that terminal. CloseOrder copies the open
' lines of a ticket into sales_items and then marks the ticket closed and paid. CreateOrder totals
' the ticket through Cart, writes the orders row and, for a VIP card, may add point awards. The
' fields mSQL, mConn, mCommand and mReader are shared by all the methods, so each method
' overwrites the query text and connection left by the previous one.
Partial Public Class Orders
    Private mQuery As Query
    Private mCommand As MySql.Data.MySqlClient.MySqlCommand
    Private mReader As MySql.Data.MySqlClient.MySqlDataReader
    Private mSQL As String
    Private mConnString As String
    Private mConn As MySql.Data.MySqlClient.MySqlConnection
    Private mError As String
    ''' <summary>
    ''' Set by CreateEndSlip from settings_pos.kitchen_red and placed at the start of the slip's
    ''' options line; it holds either an ESC-prefixed printer code or an empty string.
    ''' </summary>
    Private red As String = ""
    Sub New(ByVal myConnString As String)
        MyBase.New(myConnString)
        mConnString = myConnString
        ' This connection is replaced by a new one in CloseOrder and CreateOrder before it is
        ' opened. Single-value reads and writes go through mQuery, which gets the same connection
        ' string.
        mConn = New MySql.Data.MySqlClient.MySqlConnection(mConnString)
        mQuery = New Query(mConnString)
    End Sub
    ''' <summary>
    ''' Returns the Integer ID through an untyped Function. The second argument to SelectInteger
    ''' appears to be the column index, since SelectString is called with 0, 1 and 2 on one
    ''' three-column query.
    ''' </summary>
    Public Function CreateOrderID(ByVal terminal As String)
        mSQL = "INSERT INTO orders_id (terminal) VALUES ('" & mQuery.EscapeString(terminal) & "')"
        mQuery.NonQuery(mSQL)
        ' This is the largest order_id for this terminal, read back after the insert.
        mSQL = "SELECT MAX(order_id) AS maximum FROM orders_id WHERE terminal = '" & mQuery.EscapeString(terminal) & "'"
        Dim returnID As Integer = mQuery.SelectInteger(mSQL, 0)
        Return returnID
    End Function
    ''' <summary>
    ''' Uses the same insert-then-MAX pattern as CreateOrderID, on orders_unique and its unique_id
    ''' column.
    ''' </summary>
    Public Function GetUniqueID(ByVal terminal As String)
        mSQL = "INSERT INTO orders_unique (terminal) VALUES ('" & mQuery.EscapeString(terminal) & "')"
        mQuery.NonQuery(mSQL)
        mSQL = "SELECT MAX(unique_id) AS maximum FROM orders_unique WHERE terminal = '" & mQuery.EscapeString(terminal) & "'"
        Dim returnID As Integer = mQuery.SelectInteger(mSQL, 0)
        Return returnID
    End Function

    ''' <summary>
    ''' Stores the special and order IDs with the terminal, then returns the largest special_uid
    ''' recorded for that terminal, not a value tied to these particular IDs.
    ''' </summary>
    Public Function GetOrderSpecialID(ByVal terminal As String, ByVal orderID As Integer, ByVal specialID As Integer)
        mSQL = "INSERT INTO orders_special_id (special_id, order_id, terminal) VALUES ('" & specialID & "','" & orderID & "','" & mQuery.EscapeString(terminal) & "')"
        mQuery.NonQuery(mSQL)
        mSQL = "SELECT MAX(special_uid) AS maximum FROM orders_special_id WHERE terminal = '" & mQuery.EscapeString(terminal) & "'"
        Dim returnID As Integer = mQuery.SelectInteger(mSQL, 0)
        Return returnID
    End Function
    Sub CloseOrder(ByVal orderID As Integer, ByVal userID As Integer, ByVal ticketID As Integer, ByVal invoiceID As Integer)
        Dim saleDate As String
        Dim paid As Decimal

        ' Only open lines (status 'O') with a positive itemID are copied. The IDs are compared as
        ' quoted text.
        mSQL = "SELECT itemID, price, quantity, unique_id FROM pending_order WHERE id = '" & orderID & "' AND ticket = '" & ticketID & "' AND itemID > 0 AND status = 'O'"

        Try
            mConn = New MySql.Data.MySqlClient.MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader

            While mReader.Read

                ' The timestamp is taken again for each line, so lines of one ticket can get
                ' different sale dates when the loop crosses a second boundary.
                saleDate = Format(Now, "yyyyMMddHHmmss")

                ' Sums the option prices attached to this line through its unique_id. The sum is
                ' stored as the options amount of the sales row.
                mSQL = "SELECT SUM(price) AS total FROM pending_options WHERE unique_id = '" & mReader.GetValue(3) & "'"
                paid = mQuery.SelectDecimal(mSQL, 0)

                mSQL = "SELECT item_ref FROM menu_item_ref WHERE item_sold = '" & mReader.GetValue(0) & "'"
                ' When menu_item_ref maps the sold item to a nonzero item_ref, that ref is written
                ' as item_id. The lookup query runs a second time inside the insert. Otherwise the
                ' line's own itemID is written.
                If mQuery.SelectInteger(mSQL, 0) <> 0 Then
                    mSQL = "INSERT INTO sales_items (date, item_id, qty, price, options, employee_id, invoice_id) VALUES ('" & saleDate & "','" & mQuery.SelectInteger(mSQL, 0) & "','" & mReader.GetValue(2) & "','" & mReader.GetDecimal(1) & "','" & paid & "','" & userID & "'," & invoiceID & ")"
                    ' A failed insert leaves the Sub at once. The Finally block still closes the
                    ' reader and disposes the connection.
                    If Not mQuery.NonQuery(mSQL) Then Return
                Else
                    mSQL = "INSERT INTO sales_items (date, item_id, qty, price, options, employee_id, invoice_id) VALUES ('" & saleDate & "','" & mReader.GetValue(0) & "','" & mReader.GetValue(2) & "','" & mReader.GetDecimal(1) & "','" & paid & "','" & userID & "'," & invoiceID & ")"
                    If Not mQuery.NonQuery(mSQL) Then Return
                End If

            End While

            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As MySql.Data.MySqlClient.MySqlException
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
            Return
        Finally
            ' The Finally block runs on normal exit, on the early Return and after the Catch, so
            ' the reader and connection are released on every path.
            If mReader IsNot Nothing AndAlso Not mReader.IsClosed Then mReader.Close()
            mConn.Dispose()
        End Try

        ' These updates sit after the Try and are skipped when copying lines to sales_items
        ' failed. They also close every line of the ticket, including those with
        ' itemID <= 0.
        mSQL = "UPDATE pending_order SET status = 'C' WHERE id = '" & orderID & "' AND ticket = '" & ticketID & "'"
        mQuery.NonQuery(mSQL)
        mSQL = "UPDATE orders_tickets SET paid = 'Y' WHERE order_id = " & orderID & " AND ticket = " & ticketID
        mQuery.NonQuery(mSQL)
    End Sub
    Public Function CreateInvoiceID(ByVal terminal As String)
        mSQL = "INSERT INTO orders_invoice (terminal) VALUES ('" & mQuery.EscapeString(terminal) & "')"
        mQuery.NonQuery(mSQL)
        mSQL = "SELECT MAX(invoice_id) AS invoice FROM orders_invoice WHERE terminal = '" & mQuery.EscapeString(terminal) & "'"
        ' Same pattern as CreateOrderID, but returns the SelectInteger result directly.
        Return mQuery.SelectInteger(mSQL, 0)
    End Function
    Public Sub CreateOrder(ByVal orderID As Integer, ByVal invoiceID As String, ByVal employeeID As Integer, ByVal customerID As Integer, ByVal cashPaid As Decimal, ByVal creditPaid As Decimal, ByVal checkPaid As Decimal, ByVal giftcardPaid As Decimal, ByVal method As String, ByVal taxRate As Decimal, ByVal terminal As String, ByVal transID As Integer, Optional ByVal prefix As String = "menu_", Optional ByVal ticketID As Integer = 1, Optional ByVal addressID As Integer = 0, Optional ByVal reverseTax As Boolean = False, Optional ByVal serverID As Integer = 0, Optional ByVal numGuest As Integer = 0, Optional ByVal tableID As Integer = 0, Optional ByVal orderNum As String = "", Optional ByVal depositRedeemed As Decimal = 0, Optional ByVal gratuityAmt As Decimal = 0, Optional ByVal vipCard As Integer = 0)

        ' Marks every redeemed deposit on this terminal as checked out, not only deposits linked
        ' to this order.
        mSQL = "UPDATE customers_reservations_deposits SET checked_out = 'Y' WHERE redeemed = 'Y' AND terminal = '" & mQuery.EscapeString(terminal) & "'"
        mQuery.NonQuery(mSQL)

        Dim discount As Decimal
        Dim orderDate As String = Format(Now, "yyyyMMddHHmmss")
        Dim address1 As String = ""
        Dim city As String = ""
        Dim state As String = ""
        Dim zipcode As String = ""
        Dim phone As String = ""
        Dim lname As String
        Dim change As Decimal = 0.0
        Dim subTotal As Decimal
        Dim taxTotal As Decimal
        Dim grandTotal As Decimal
        Dim cart As Cart
        Dim lookup As String
        Dim bfname As String
        Dim points As Decimal
        Dim ptAward As Decimal
        Dim receivedPoints As Integer
        Dim ptUsed As Integer

        ' Customer name and phone are stored encrypted and are decrypted in SQL with the key from
        ' settings. Each SelectString call runs the whole query again to read one column.
        mSQL = "SELECT AES_DECRYPT(fname,'" & My.Settings.aesKey & "') AS fname, AES_DECRYPT(lname,'" & My.Settings.aesKey & "') AS lname, AES_DECRYPT(phone,'" & My.Settings.aesKey & "') AS phone FROM customers WHERE customer_id = '" & customerID & "' LIMIT 1"
        bfname = mQuery.SelectString(mSQL, 0)
        lname = mQuery.SelectString(mSQL, 1)
        phone = mQuery.SelectString(mSQL, 2)

        ' With an address ID, the decrypted address lines are joined with a space, and the phone
        ' replaces the one from the customer row.
        If addressID <> 0 Then
            mSQL = "SELECT CONCAT(AES_DECRYPT(address1,'" & My.Settings.aesKey & "'), ' ', AES_DECRYPT(address2,'" & My.Settings.aesKey & "')) AS address, city, state, zipcode, AES_DECRYPT(phone,'" & My.Settings.aesKey & "') AS phone FROM customers_addresses WHERE address_id = '" & addressID & "'"
            address1 = mQuery.SelectString(mSQL, 0)
            city = mQuery.SelectString(mSQL, 1)
            state = mQuery.SelectString(mSQL, 2)
            zipcode = mQuery.SelectString(mSQL, 3)
            phone = mQuery.SelectString(mSQL, 4)
        End If

        cart = New Cart(mConnString)
        ' Subtotal, tax, grand total and discount all come from Cart for this order and ticket,
        ' with the same tax rate and reverse-tax flag.
        subTotal = cart.GetSubTotal(orderID, ticketID, reverseTax, taxRate)
        taxTotal = cart.GetTaxTotal(orderID, taxRate, ticketID, prefix, reverseTax)
        grandTotal = cart.GetGrandTotal(orderID, taxRate, ticketID, prefix, reverseTax)
        discount = cart.getDiscount(orderID, ticketID)

        ' Change is computed only when some tender is positive, and the deposit counts toward it.
        ' For example, cash 20, deposit 0 and grand total 17.50 give change 2.50. If every tender
        ' is zero, change stays 0 even when a deposit was redeemed.
        If (cashPaid + creditPaid + giftcardPaid + checkPaid) > 0 Then
            change = (cashPaid + creditPaid + giftcardPaid + checkPaid + depositRedeemed) - grandTotal
        End If

        mSQL = "SELECT UNIX_TIMESTAMP()"
        ' The lookup key is the database's current Unix time in seconds followed by the last two
        ' characters of the invoice ID, concatenated as text.
        lookup = mQuery.SelectInteger(mSQL, 0) & Right(invoiceID, 2)

        ' The cash paid is stored net of change. In the example above it is 20 - 2.50 = 17.50. The
        ' grand total is formatted as currency and converted back, so it takes the rounding of the
        ' currency format.
        mSQL = "INSERT INTO orders (invoice_id, employee_id, order_id, terminal, billing_fname, billing_lname, order_address, order_city, order_state, order_zipcode, order_phone, order_date, method, subtotal, taxtotal, grand_total, customer_id, ticket, cash_paid, credit_paid, check_paid, giftcard_paid, deposit_redeemed, trans_id, discount, server_id, numGuests, table_id, address_id, orderNum, tips, order_lookup, vip_card_id) VALUES ('" & _
                mQuery.EscapeString(invoiceID) & "','" & employeeID & "','" & orderID & "','" & mQuery.EscapeString(terminal) & "','" & _
                mQuery.EscapeString(bfname) & "','" & mQuery.EscapeString(lname) & "','" & mQuery.EscapeString(address1) & "','" & _
                mQuery.EscapeString(city) & "','" & mQuery.EscapeString(state) & "','" & mQuery.EscapeString(zipcode) & "','" & mQuery.EscapeString(phone) & "','" & orderDate & "','" & _
                mQuery.EscapeString(method) & "','" & subTotal & "','" & taxTotal & "','" & CDec(Format(grandTotal, "c")) & "','" & customerID & "','" & ticketID & "','" & _
                cashPaid - change & "','" & creditPaid & "','" & checkPaid & "','" & giftcardPaid & "','" & depositRedeemed & "','" & transID & "','" & discount & "','" & serverID & "','" & numGuest & "','" & tableID & "','" & addressID & "','" & mQuery.EscapeString(orderNum) & "','" & gratuityAmt & "','" & lookup & "','" & vipCard & "')"
        mQuery.NonQuery(mSQL)

        'vip points
        If vipCard <> 0 Then
            ' Each qualifier row is either an order-count rule ('O') or a spend rule ('D'). Both
            ' rules only count orders dated after the qualifier's date.
            mSQL = "SELECT type, points_received, points_condition, date, points_id FROM customers_vip_points_qualifier"
            Try
                mConn = New MySql.Data.MySqlClient.MySqlConnection(mConnString)
                mConn.Open()
                mCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader

                While mReader.Read
                    Select Case mReader.GetString(0)
                        Case "O" 'order
                            'get number of orders
                            mSQL = "SELECT COUNT(*) FROM orders WHERE vip_card_id = " & vipCard & " AND order_date > " & mReader.GetString(3)
                            ' The count includes the order row inserted just above, because that
                            ' insert runs first.
                            receivedPoints = mQuery.SelectInteger(mSQL, 0)

                            'subtract points already received
                            mSQL = "SELECT COUNT(*) FROM customers_vip_points WHERE points_id = " & mReader.GetValue(4)
                            ' Earlier awards are removed as their count times the order
                            ' condition. For example, with condition 5, 12 orders and one
                            ' earlier award: 12 - 5 = 7, which is at least 5, so one more
                            ' row of points_received is written.
                            receivedPoints = receivedPoints - (mQuery.SelectInteger(mSQL, 0) * mReader.GetValue(2))

                            ' Only one award row is written per call, even if the remaining count
                            ' covers several conditions.
                            If receivedPoints >= mReader.GetValue(2) Then
                                mSQL = "INSERT INTO customers_vip_points (vip_card_id, points, date, points_id) VALUES (" & vipCard & ",'" & mReader.GetValue(1) & "','" & Format(Now, "yyyyMMddHHmmss") & "','" & mReader.GetValue(4) & "')"
                                mQuery.NonQuery(mSQL)
                            End If
                        Case "D" 'dollars
                            'get money spent
                            mSQL = "SELECT SUM(grand_total) FROM orders WHERE vip_card_id = " & vipCard & " AND vip_points_used_d = 'N' AND order_date > " & mReader.GetString(3)
                            ' Only spend on orders not yet marked vip_points_used_d = 'Y' counts
                            ' toward this rule.
                            points = mQuery.SelectDecimal(mSQL, 0)

                            'subtract already received
                            mSQL = "SELECT SUM(points) FROM customers_vip_points WHERE points_id = " & mReader.GetValue(4)
                            ' Dollars already rewarded are the summed points, divided by the points
                            ' per award, times the dollar condition. They are subtracted from spend
                            ' on orders still marked vip_points_used_d = 'N'.
                            ptAward = mQuery.SelectInteger(mSQL, 0) / mReader.GetValue(1) * mReader.GetDecimal(2) ' *points received* dollars spent
                            ' For example, with 10 points per award, a 100-dollar condition and 20
                            ' points already summed, 20 / 10 * 100 = 200 dollars are taken off the
                            ' spend.
                            points = points - ptAward


                            If points >= mReader.GetDecimal(2) Then
                                ' The Decimal quotient is truncated to whole awards. For example,
                                ' 250 spent at 100 per award gives 2.5, so 2 awards; 270 gives
                                ' 2.7, so 2 awards. The amount written is points_received times
                                ' that count.
                                ptUsed = Int(points / mReader.GetDecimal(2))
                                mSQL = "INSERT INTO customers_vip_points (vip_card_id, points, date, points_id) VALUES (" & vipCard & ",'" & mReader.GetValue(1) * ptUsed & "','" & Format(Now, "yyyyMMddHHmmss") & "','" & mReader.GetValue(4) & "')"
                                mQuery.NonQuery(mSQL)
                            End If
                    End Select
                End While

                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                ErrorLog.AppEventLog(ex, mSQL)
                mConn.Dispose()
            End Try
        End If

    End Sub
    Public Sub CreateRefund(ByVal invoiceID As String, ByVal employeeID As Integer, ByVal total As Decimal, ByVal cashPaid As Decimal, ByVal creditPaid As Decimal, ByVal checkPaid As Decimal, ByVal giftcardPaid As Decimal, ByVal terminal As String, ByVal tax As Decimal, ByVal subTotal As Decimal)

        ' A refund is stored as an orders row with method 'R'. The numeric amounts are written
        ' unquoted, and it has no order ID, customer or ticket.
        mSQL = "INSERT INTO orders (invoice_id, employee_id, method, terminal, subtotal, taxtotal, grand_total, cash_paid, credit_paid, check_paid, giftcard_paid, order_date) VALUES ('" & mQuery.EscapeString(invoiceID) & "'," & employeeID & ",'R','" & mQuery.EscapeString(terminal) & "'," & subTotal & "," & tax & "," & total & "," & cashPaid & "," & creditPaid & "," & checkPaid & "," & giftcardPaid & "," & Format(Now, "yyyyMMddHHmmss") & ")"
        mQuery.NonQuery(mSQL)
    End Sub
    Public Sub CreatePending(ByVal orderID As Integer, ByVal method As String, ByVal paid As String, ByVal terminal As String, ByVal customerID As Integer, ByVal addressID As Integer)
        ' Pending orders start with status 'P'.
        mSQL = "INSERT INTO orders_pending (id, terminal, method, paid, status, customer_id, address_id) VALUES ('" & orderID & "','" & mQuery.EscapeString(terminal) & "','" & mQuery.EscapeString(method) & "','" & mQuery.EscapeString(paid) & "','P'," & customerID & "," & addressID & ")"
        mQuery.NonQuery(mSQL)
    End Sub
    ''' <summary>
    ''' Right-aligns the price so that it ends at column lRecLineChars. For example, width 10 with
    ''' "Tea" and "2.50" gives 10 - 7 = 3 spaces, so "Tea   2.50". When the two strings are longer
    ''' than the width, they are joined with no space.
    ''' </summary>
    Public Function MakePrintString(ByRef lRecLineChars As Integer, ByRef sBuf As String, ByRef sPrice As String)
        Dim out As String
        If lRecLineChars < Len(sBuf) + Len(sPrice) Then
            out = sBuf + sPrice
        Else
            out = sBuf + Space(lRecLineChars - (Len(sBuf) + Len(sPrice))) + sPrice
        End If
        Return out
    End Function
    Public Function CreateEndSlip(ByVal terminal As String, ByVal employeeID As Integer, ByVal stationName As String)

        Dim name As String
        Dim options As String
        Dim modifiers As String
        Dim specials As String
        Dim cmd As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
        Dim eType As String
        Dim orderSec As String
        Dim slip As String
        Dim printTime As String = Format(Now, "g")

        options = ""
        modifiers = ""
        specials = ""

        ' Each printer formatting code below starts with this ESC character followed by a "|"
        ' sequence.
        cmd.Value = Chr(27)

        mSQL = "SELECT kitchen_red FROM settings_pos"
        ' Only the exact value "Y" turns on the red prefix. The result is kept in the shared red
        ' field.
        If mQuery.SelectString(mSQL, 0) = "Y" Then
            red = cmd.Value & "|rC"
        Else
            red = ""
        End If

        ' The employee's name is decrypted here, but the slip text built below does not include
        ' it.
        mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'), ' ',AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name FROM employees WHERE employee_id = '" & employeeID & "'"
        name = mQuery.SelectString(mSQL, 0)

        options = red & cmd.Value & "|3CDrive Thru" & cmd.Value & "|N"

        specials = ""
        eType = "END ORDER"
        modifiers = ""

        ' eType is set just above, so the END ORDER heading is added to modifiers every time.
        If eType <> "" Then
            modifiers = modifiers & cmd.Value & "|bC" & cmd.Value & "|2C" & eType & vbNewLine
        End If

        orderSec = cmd.Value & "|cA" & cmd.Value & "|bCStation: " & stationName & vbNewLine & vbNewLine & _
                cmd.Value & "|N" & modifiers & options & vbNewLine & specials

        ' A training banner is added when the connection string contains the text
        ' melratra_trainer.
        If InStr(mConnString, "melratra_trainer") <> 0 Then
            slip = orderSec & vbNewLine & cmd.Value & "|cA" & "*** TRAINING MODE ***" & vbNewLine & vbNewLine & cmd.Value & "|N"
        Else
            slip = orderSec
        End If

        slip = slip & "Term: " & terminal & vbNewLine & _
               printTime

        ' With kitchen_cut on, seven blank lines are followed by an ESC code. Otherwise ten blank
        ' lines end the slip.
        If My.Settings.kitchen_cut = True Then
            slip = slip & vbNewLine & vbNewLine & vbNewLine & _
                vbNewLine & vbNewLine & vbNewLine & vbNewLine & cmd.Value & "|fP"
        Else
            slip = slip & vbNewLine & vbNewLine & vbNewLine & _
                vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine
        End If

        Return slip

    End Function
End Class
