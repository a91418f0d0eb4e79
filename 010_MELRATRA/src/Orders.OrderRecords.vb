Option Explicit On

Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Text
Imports System.Web
Imports System.Web.Script.Serialization
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class Orders


#Region "Create"
    ''' <summary>
    ''' Creates a new order and adds it to the database for given parameters
    ''' </summary>
    ''' <param name="orderID">Current order ID</param>
    ''' <param name="invoiceID">Invoice ID of given order</param>
    ''' <param name="employeeID">ID of employee processing order</param>
    ''' <param name="customerID">ID of customer associated with order</param>
    ''' <param name="cashPaid">Cash total paid</param>
    ''' <param name="creditPaid">Credit total paid</param>
    ''' <param name="checkPaid">Check total paid</param>
    ''' <param name="giftcardPaid">Giftcard total paid</param>
    ''' <param name="giftcertPaid">Gift certificate total paid</param>
    ''' <param name="ebtPaid">EBT total paid</param>
    ''' <param name="method">Delivery/Pickup/Dinein</param>
    ''' <param name="terminal">Terminal order created from</param>
    ''' <param name="transID">Stores the ID of the most recently completed transaction</param>
    ''' <param name="ticketID">Current ticket# of the order</param>
    ''' <param name="addressID">ID associated with the address for a delivery order</param>
    Public Sub CreateOrder(ByVal orderID As Integer, ByVal invoiceID As String, ByVal employeeID As Integer, ByVal customerID As Integer, ByVal cashPaid As Decimal, ByVal creditPaid As Decimal, ByVal checkPaid As Decimal, ByVal giftcardPaid As Decimal, ByVal giftcertPaid As Decimal, ByVal ebtPaid As Decimal, ByVal method As String, ByVal terminal As String, ByVal transID As Integer, ByVal ticketID As Integer, ByVal addressID As Integer, ByVal serverID As Integer, ByVal numGuest As Integer, ByVal tableID As Integer, ByVal orderNum As String, ByVal depositRedeemed As Decimal, ByVal gratuityAmt As Decimal, ByVal vipCard As Integer, ByVal ebtTaxRemoved As Decimal, Optional ByVal notes As String = "")
        Dim sqlQuery, invoiceDate, orderLookup, addr_address, addr_city As String
        Dim addr_state, addr_zipcode, customerPhone, name, name2 As String
        Dim returnChange As Decimal
        Dim amount As Decimal
        Dim points As Integer

        Dim dt1, dt2 As DataTable
        Dim MyC As Cart
        Dim cartDiscount, subTotal, taxTotal, cartTotal As Decimal

        'Map paid variants of the order method to their base method.
        If method = "VP" Then
            method = "V"
        End If
        If method = "DP" Then
            method = "D"
        End If
        If method = "TP" Then
            method = "T"
        End If

        'Mark all redeemed customer deposits made on the terminal as checked out.
        sqlQuery = "UPDATE customers_reservations_deposits SET checked_out = 'Y' WHERE redeemed = 'Y'" & _
                    " AND terminal = '" & mQuery.EscapeString(terminal) & "'"
        mQuery.NonQuery(sqlQuery)

        'Obtain time format
        invoiceDate = Format(Now(), "yyyyMMddHHmmss")
        'Declare all variables for order & customer info
        addr_address = ""
        addr_city = ""
        addr_state = ""
        addr_zipcode = ""
        customerPhone = ""

        'Select customer information, and if a delivery address is given, select the address info.
        sqlQuery = "SELECT TOP 1 CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS fname, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS lname, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) AS phone FROM customers WHERE customer_id = '" & customerID & "'"
        ' The same query runs once per column, and each call reads a single column by index.
        name = mQuery.SelectString(sqlQuery, 0)
        name2 = mQuery.SelectString(sqlQuery, 1)
        customerPhone = mQuery.SelectString(sqlQuery, 2)

        ' An addressID of 0 means no address, and the address fields stay empty. Otherwise the
        ' address phone replaces the customer's phone.
        If Not addressID = 0 Then
            sqlQuery = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)) AS address, city, state, zipcode, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) AS phone FROM customers_addresses WHERE address_id = '" & addressID & "'"

            addr_address = mQuery.SelectString(sqlQuery, 0)
            addr_city = mQuery.SelectString(sqlQuery, 1)
            addr_state = mQuery.SelectString(sqlQuery, 2)
            addr_zipcode = mQuery.SelectString(sqlQuery, 3)
            customerPhone = mQuery.SelectString(sqlQuery, 4)
        End If

        MyC = New Cart(mConnString)

        'Load cart for specified order & ticket.
        MyC.LoadCart(dt1, dt2, orderID)
        subTotal = MyC.GetSubTotal(orderID, dt1, dt2, ticketID, False)
        ' The EBT tax removed comes off both the tax total and the grand total, so the two stored
        ' totals and the change all use the reduced amount.
        taxTotal = MyC.GetTaxTotal(orderID, dt1, dt2, ticketID) - ebtTaxRemoved
        cartTotal = MyC.GetGrandTotal(orderID, dt1, dt2, ticketID) - ebtTaxRemoved
        cartDiscount = MyC.getDiscount(orderID, ticketID)

        'Make sure something was paid before computing the change to return.
        If cashPaid + creditPaid + giftcardPaid + checkPaid + giftcertPaid + ebtPaid > 0 Then
            ' Change is the total of every tender plus the redeemed deposit, minus the grand
            ' total and the gratuity. It is stored by taking it off cash_paid in the insert below. For example,
            ' cash 20.00, credit 0, deposit 5.00 and total 22.00 give change 3.00, so cash_paid is
            ' saved as 17.00.
            returnChange = cashPaid + creditPaid + giftcardPaid + checkPaid + depositRedeemed + giftcertPaid + ebtPaid - cartTotal - gratuityAmt
        End If

        'Create order lookup value for database
        orderLookup = Time.returnTimeStamp(Now) & Right(invoiceID, 2)

        'Insert order
        sqlQuery = "INSERT INTO orders (invoice_id, employee_id, order_id, terminal, billing_fname, billing_lname, order_address, order_city, order_state, order_zipcode, order_phone, order_date, method, subtotal, taxtotal, " & _
                    "grand_total, customer_id, ticket, cash_paid, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, deposit_redeemed, trans_id, discount, server_id, numGuests, table_id, address_id, orderNum, tips, order_lookup, vip_card_id, order_datetime, notes) " & _
                    "VALUES ('" & mQuery.EscapeString(invoiceID) & "','" & employeeID & "','" & orderID & "','" & mQuery.EscapeString(terminal) & "','" & mQuery.EscapeString(name) & "','" & mQuery.EscapeString(name2) & "','" & _
                    mQuery.EscapeString(addr_address) & "','" & mQuery.EscapeString(addr_city) & "','" & mQuery.EscapeString(addr_state) & "','" & mQuery.EscapeString(addr_zipcode) & "','" & mQuery.EscapeString(customerPhone) & _
                    "','" & invoiceDate & "','" & mQuery.EscapeString(method) & "','" & subTotal & "','" & taxTotal & "','" & CDec(Format(cartTotal, "c")) & "','" & customerID & "','" & ticketID & "','" & (cashPaid - returnChange) & "','" & creditPaid & "','" & _
                    checkPaid & "','" & giftcardPaid & "','" & giftcertPaid & "','" & ebtPaid & "','" & _
                    depositRedeemed & "','" & transID & "','" & cartDiscount & "','" & serverID & "','" & numGuest & "','" & _
                    tableID & "','" & addressID & "','" & mQuery.EscapeString(orderNum) & "','" & gratuityAmt & "','" & mQuery.EscapeString(orderLookup) & "','" & vipCard & "',CURRENT_TIMESTAMP ,'" & mQuery.EscapeString(notes) & "')"
        ' The order row must be inserted before the VIP block so that the "O" and "D" qualifier
        ' counts below include this order.
        mQuery.NonQuery(sqlQuery)

        'Add vip points for vip purchases
        If (Not vipCard = 0) Then
            ' Only items whose menu entry has nonzero vip_points on this order and ticket earn
            ' per-item points.
            sqlQuery = "SELECT itemID, quantity FROM pending_order WHERE id = " & orderID & " AND ticket = " & ticketID & " AND itemID IN (SELECT item_id FROM menu_items WHERE vip_points <> 0)"
            Try
                mConn = New SqlClient.SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlClient.SqlCommand(sqlQuery, mConn)
                mReader = mCommand.ExecuteReader()
                Do While mReader.Read
                    sqlQuery = "SELECT vip_points FROM menu_items WHERE item_id = " & mReader.GetValue(0)
                    ' Points are quantity times the item's vip_points, so quantity 2 at 5 points
                    ' gives 10. CInt rounds fractional quantities.
                    points = CInt(mReader.GetDecimal(1) * mQuery.SelectInteger(sqlQuery, 0))
                    sqlQuery = "INSERT INTO customers_vip_points (vip_card_id, points, date, points_id, order_id) VALUES (" & _
                                vipCard & ",'" & points & "','" & Format(Now, "yyyyMMddHHmmss") & "','-1'," & orderID & ")"
                    mQuery.NonQuery(sqlQuery)
                Loop
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()

            Catch ex As Exception
                ' Any failure stops the loop and logs the last query text. Point rows inserted
                ' before the failure stay in place.
                AppEventLog(ex, sqlQuery)
                mConn.Dispose()
            End Try
            Dim status As String
            sqlQuery = "SELECT type, points_received, points_condition, date, points_id FROM customers_vip_points_qualifier"
            Try
                mConn = New SqlClient.SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlClient.SqlCommand(sqlQuery, mConn)
                mReader = mCommand.ExecuteReader()
                Do While mReader.Read
                    status = mReader.GetString(0)
                    Select Case status
                        Case "O"
                            Dim orderCount As Integer
                            ' The qualifier date is read with GetString and compared unquoted
                            ' against order_date, which holds the yyyyMMddHHmmss number written by
                            ' this class. A non-string date column throws, and the catch ends the
                            ' whole qualifier loop.
                            sqlQuery = "SELECT COUNT(*) FROM orders WHERE vip_card_id = " & vipCard & " AND order_date > " & mReader.GetString(3)
                            orderCount = mQuery.SelectInteger(sqlQuery, 0)
                            sqlQuery = "SELECT SUM(points) FROM customers_vip_points WHERE vip_card_id = " & vipCard & " AND points_id = " & mReader.GetValue(4)
                            ' This subtracts the awards already given for this qualifier (summed
                            ' points divided by points per award), multiplied by the order
                            ' condition. With 1 point per award, condition 5, 12 orders since the
                            ' date and 2 earlier awards, the result is 12 - 10 = 2, so nothing is
                            ' awarded.
                            orderCount = orderCount - ((mQuery.SelectInteger(sqlQuery, 0) \ CInt(mReader.GetValue(1))) * mReader.GetValue(2))
                            If orderCount >= mReader.GetValue(2) Then
                                sqlQuery = "INSERT INTO customers_vip_points (vip_card_id, points, date, points_id, order_id) VALUES (" & vipCard & ",'" & mReader.GetValue(1) & "','" & Format(Now, "yyyyMMddHHmmss") & "'," & _
                                "'" & mReader.GetValue(4) & "'," & orderID & ")"
                                mQuery.NonQuery(sqlQuery)
                            End If

                        Case "D"
                            Dim totAmount As Decimal
                            sqlQuery = "SELECT SUM(grand_total) FROM orders WHERE vip_card_id = " & vipCard & " AND vip_points_used_d = 'N' AND order_date > " & mReader.GetString(3)
                            totAmount = mQuery.SelectDecimal(sqlQuery, 0)
                            sqlQuery = "SELECT SUM(points) FROM customers_vip_points WHERE vip_card_id = " & vipCard & " AND points_id = " & mReader.GetValue(4)
                            ' amount is reused here, and again in the tax-code loop below.
                            amount = (mQuery.SelectInteger(sqlQuery, 0) \ CInt(mReader.GetValue(1))) * mReader.GetValue(2)
                            totAmount = totAmount - amount
                            If totAmount >= mReader.GetValue(2) Then
                                ' The quotient is rounded down to a whole number of awards. For
                                ' example, 130 spent against a condition of 50 gives 2.6, which
                                ' becomes 2 awards.
                                Dim pointCount As Integer = CInt(Math.Floor(totAmount / CDec(mReader.GetValue(2))))
                                sqlQuery = "INSERT INTO customers_vip_points (vip_card_id, points, date, points_id, order_id) VALUES (" & vipCard & ",'" & mReader.GetValue(1) * pointCount & "','" & Format(Now, "yyyyMMddHHmmss") & "'," & _
                                "'" & mReader.GetValue(4) & "'," & orderID & ")"
                                mQuery.NonQuery(sqlQuery)
                            End If
                    End Select
                Loop
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                AppEventLog(ex, sqlQuery)
                mConn.Dispose()
            End Try
        End If

        'Add tax code information for given order & ticket
        sqlQuery = "SELECT taxcode, SUM(quantity * price) FROM pending_order WHERE id = " & orderID & " AND ticket = " & ticketID & " GROUP BY taxcode"
        Dim taxTem As Decimal
        Try
            mConn = New SqlClient.SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlClient.SqlCommand(sqlQuery, mConn)
            mReader = mCommand.ExecuteReader()

            Do While mReader.Read
                taxTem = mReader.GetDecimal(1)
                ' The taxable total for a code is the item lines' quantity times price plus the
                ' option prices of those same items. For example, 2 × 3.00 plus 0.50 in options
                ' gives 6.50.
                sqlQuery = "SELECT SUM(price) FROM pending_options WHERE unique_id IN (SELECT unique_id FROM pending_order WHERE id = " & orderID & " AND ticket = " & ticketID & " AND taxcode = " & mReader.GetValue(0) & ")"
                taxTem = taxTem + mQuery.SelectDecimal(sqlQuery, 0)
                ' The tax amount comes from the same cart tables loaded once above, so it matches
                ' the taxtotal written to orders.
                amount = MyC.GetTaxCodeTotal(orderID, dt1, dt2, ticketID, CInt(mReader.GetValue(0)))
                sqlQuery = "INSERT INTO orders_taxes (invoice_id, taxcode_id, date, total, taxtotal) VALUES (" & _
                           "'" & mQuery.EscapeString(invoiceID) & "'," & mReader.GetValue(0) & "," & invoiceDate & "," & taxTem & "," & amount & ")"
                mQuery.NonQuery(sqlQuery)
            Loop
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            AppEventLog(ex, sqlQuery)
            mConn.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Creates a new refund order and adds it to the database for given parameters
    ''' </summary>
    ''' <param name="invoiceID">Invoice ID of given order</param>
    ''' <param name="employeeID">ID of employee processing order</param>
    ''' <param name="cashPaid">Cash total paid</param>
    ''' <param name="creditPaid">Credit total paid</param>
    ''' <param name="checkPaid">Check total paid</param>
    ''' <param name="giftcardPaid">Giftcard total paid</param>
    ''' <param name="total">Grand total of order</param>
    ''' <param name="terminal">Terminal order created from</param>
    Public Sub CreateRefund(ByVal invoiceID As String, ByVal employeeID As Integer, ByVal total As Decimal, ByVal cashPaid As Decimal, ByVal creditPaid As Decimal, ByVal checkPaid As Decimal, ByVal giftcardPaid As Decimal, ByVal terminal As String, ByVal tax As Decimal, ByVal subTotal As Decimal)
        Dim sqlQuery As String

        ' Method 'R' marks the row as a refund. Amounts are written exactly as the caller passes
        ' them, with no sign change.
        sqlQuery = "INSERT INTO orders (invoice_id, employee_id, method, terminal, subtotal, taxtotal, grand_total, cash_paid, credit_paid, check_paid, giftcard_paid, order_date, order_datetime) VALUES (" & _
                    "'" & mQuery.EscapeString(invoiceID) & "'," & employeeID & ",'R','" & mQuery.EscapeString(terminal) & "'," & subTotal & "," & tax & "," & total & "," & cashPaid & "," & creditPaid & _
                    "," & checkPaid & "," & giftcardPaid & "," & Format(Now(), "yyyyMMddHHmmss") & ",CURRENT_TIMESTAMP)"
        mQuery.NonQuery(sqlQuery)
    End Sub

    ''' <summary>
    ''' Creates a new pending order to the database for given parameters
    ''' </summary>
    ''' <param name="orderID">Current order ID</param>
    ''' <param name="method">Delivery/Pickup/Dinein</param>
    ''' <param name="paid">Specifies if it has been paid or not "Y"/"N"</param>
    ''' <param name="terminal">Terminal paying from</param>
    ''' <param name="customerID">ID of customer associated with order</param>
    ''' <param name="addressID">ID associated with the address for a delivery order</param>
    Public Sub CreatePending(ByVal orderID As Integer, ByVal method As String, ByVal paid As String, ByVal terminal As String, ByVal customerID As Integer, ByVal addressID As Integer)
        Dim sqlQuery As String

        ' Every new pending order starts with status 'P' and sched_print 'N'.
        sqlQuery = "INSERT INTO orders_pending (id, terminal, method, paid, status, customer_id, address_id, sched_print) VALUES ('" & _
                   orderID & "','" & mQuery.EscapeString(terminal) & "','" & mQuery.EscapeString(method) & "','" & mQuery.EscapeString(paid) & "','P'," & customerID & "," & addressID & ",'N')"
        mQuery.NonQuery(sqlQuery)
    End Sub
#End Region

    ''' <summary>
    ''' Fills string sBuf so that sPrice is printed at the end of sBuf and is fit to receipt width
    ''' </summary>
    ''' <param name="lRecLineChars"></param>
    ''' <param name="sBuf"></param>
    ''' <param name="sPrice"></param>
    ''' <remarks>Used for receipts</remarks>
    Public Function MakePrintString(ByRef lRecLineChars As Integer, ByRef sBuf As String, ByRef sPrice As String)
        ' This replaces the class's shared mQuery, so later calls on this instance use this new
        ' Query.
        mQuery = New Query(mConnString)

        ' A line that is too long is returned joined with no padding. Otherwise spaces fill the
        ' gap to the receipt width, so width 42 with "Burger" (6) and "$5.99" (5) adds 31 spaces.
        If mQuery.GetSettingNum("receipt_chars", "settings_pos") < Len(sBuf) + Len(sPrice) Then Return (sBuf & sPrice)
        Return (sBuf & Space(mQuery.GetSettingNum("receipt_chars", "settings_pos") - (Len(sBuf) + Len(sPrice))) & sPrice)

    End Function

#Region "Buttons"

#End Region

#Region "Print Functions"
    ''' <summary>
    ''' Prints end order for cashier
    ''' </summary>
    ''' <param name="terminal">Terminal</param>
    ''' <param name="employeeID">Employee ID</param>
    ''' <param name="stationName">Station Name</param>
    Public Function CreateEndSlip(ByVal terminal As String, ByVal employeeID As Integer, ByVal stationName As String)
        Dim sBuf, sBuf2, strHeader, sqlQuery, employeeName, otherString, foodItemHeader As String
        Dim esc As New VB6.FixedLengthString(1)
        Dim strHeaderq As String

        ' The "g" format gives the short date and time in the current culture.
        Dim currentDate As String = Format(Now(), "g")

        sBuf = ""
        strHeader = ""
        otherString = ""

        ' Every printer command in the slip is this ESC character followed by a "|" sequence.
        esc.Value = Chr(&H1B)

        sqlQuery = "SELECT kitchen_red FROM settings_pos"
        If mQuery.SelectString(sqlQuery, 0) = "Y" Then
            ' red is a class field, so its value stays set after this call.
            red = esc.Value & "|rC"
        Else
            red = ""
        End If

        sqlQuery = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name FROM employees WHERE employee_id = '" & employeeID & "'"
        employeeName = mQuery.SelectString(sqlQuery, 0)

        sBuf2 = red & esc.Value & "|3CDrive Thru" & esc.Value & "|N"
        foodItemHeader = ""

        strHeaderq = "END ORDER"

        strHeader = ""
        If strHeaderq <> "" Then
            strHeader = strHeader & esc.Value & "|bC" & esc.Value & "|2C" & strHeaderq & vbNewLine
        End If

        sBuf = esc.Value & "|cA" & esc.Value & "|bCStation: " & stationName & vbNewLine & vbNewLine & esc.Value & "|N" & strHeader & sBuf2 & vbNewLine & foodItemHeader

        ' InStr returns the match position, so any connection string that contains melratra_trainer
        ' adds the training banner.
        If InStr(mConnString, "melratra_trainer") Then
            sBuf = sBuf & vbNewLine & esc.Value & "|cA*** TRAINING MODE ***" & vbNewLine & vbNewLine & esc.Value & "|N"
        End If

        sBuf = sBuf & "Term: " & terminal & vbNewLine & currentDate
        ' With kitchen_cut on, seven blank lines are followed by the cut command. Otherwise ten
        ' blank lines feed the paper past the tear bar.
        If My.Settings.kitchen_cut Then
            sBuf = sBuf & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & esc.Value & "|fP"
        Else
            sBuf = sBuf & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine
        End If
        Return sBuf
    End Function
#End Region


End Class
