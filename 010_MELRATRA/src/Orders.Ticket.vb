Imports System.Data.SqlClient 'must import this library for data reader
Imports Microsoft.VisualBasic.Compatibility
Imports MELRATRA.ErrorLog

Partial Public Class Orders


    ''' <summary>
    ''' Nothing for Decimal and Integer is 0, so an omitted argument and an explicit zero look the
    ''' same. The three totals override the cart only when all of them are nonzero, and customerID 0
    ''' means no customer.
    ''' </summary>
    Public Function CreateTicket(chars As Integer, orderID As Integer, ticketID As Integer, terminal As String, employeeID As Integer, _
                                 Optional tableID As Integer = 0, _
                                 Optional setSubTotal As Decimal = Nothing, _
                                 Optional setTaxTotal As Decimal = Nothing, _
                                 Optional setGrandTotal As Decimal = Nothing, _
                                 Optional customerID As Integer = Nothing)

        'receipt printer variables
        Dim ESC As New VB6.FixedLengthString(1) With {.Value = Chr(&H1B)}
        ' Lines that stay unassigned (discountLine, taxRates, gratuity) are Nothing, which
        ' concatenates as an empty string, so a skipped section adds no text.
        Dim restName, address1, address2, greeting, disp_options, receiptLine2, waitress, subtotal, subtot, tax, total, discountLine, taxRates, gratuity, receipt, tableNumber, coupons As String
        Dim reverseTaxRates

        'item count and lookup id
        Dim count, lookupID As Integer

        'variables for looping through the cart dt
        Dim dt, dt2 As DataTable
        Dim cartObj As Cart

        Dim discount As Decimal = 0
        Dim TaxAmount As Decimal

        Dim sServer As String

        'determine whether this ticket is table or bar, and set the method column in orders_lookup
        Dim openTicketMethod As String
        ' A nonzero tableID marks a table ticket ("L"); zero marks a bar ticket ("B").
        If tableID <> 0 Then
            openTicketMethod = "L"
        Else
            openTicketMethod = "B"
        End If

        'put the order in the orders_lookup table, so we can open the ticket. only if there is no ticket - this function also reopens tickets
        Dim strQuery As String = "SELECT lookup_id FROM orders_lookup WHERE order_id = '" & orderID & "' AND ticket_id = '" & ticketID & "' AND status = 'O'"

        ' A row is added only when the order has no open lookup row for this ticket, so reopening
        ' a ticket reuses its existing row.
        If mQuery.SelectInteger(strQuery, 0) = 0 Then

            'select the next lookup_id
            strQuery = "SELECT MAX(lookup_id) FROM orders_lookup WHERE eod_status = 'O'"
            ' The new id is one past the highest id with eod_status 'O'; for example, a maximum of
            ' 41 gives 42.
            lookupID = mQuery.SelectInteger(strQuery, 0) + 1

            strQuery = "INSERT INTO orders_lookup (lookup_id, order_id, ticket_id, method, table_id) VALUES ('" & lookupID & "','" & orderID & "','" & ticketID & "','" & openTicketMethod & "','" & tableID & "')"
            mQuery.NonQuery(strQuery)
        End If

        'grab the configuration stuff from the settings_pos table in one big hunk
        strQuery = "SELECT restName, address1 + ' ' + address2, city + ', ' + state + ' ' + CONVERT(VARCHAR(5), zipcode), show_options, receiptLine FROM settings_pos"
        ' The second argument is the column position, so these indexes must follow the SELECT
        ' column order.
        restName = mQuery.SelectString(strQuery, 0)
        address1 = mQuery.SelectString(strQuery, 1)
        address2 = mQuery.SelectString(strQuery, 2)
        disp_options = mQuery.SelectString(strQuery, 3)
        receiptLine2 = mQuery.SelectString(strQuery, 4)

        'start the receipt print string with a bunch of fun jibber-jabber
        receipt = ESC.Value & "|rA" & ESC.Value & "|4C" & ESC.Value & "|bC" & ticketID & vbNewLine
        receipt = receipt & ESC.Value & "|N" & ESC.Value & "|cA" & ESC.Value & "|bC"
        If mQuery.GetSetting("print_address", "settings_pos", False, "") = "Y" Then
            receipt = receipt & (restName & vbNewLine & address1 & vbNewLine & address2 & vbNewLine & mQuery.GetSetting("restPhone", "settings_pos", False, "") & vbNewLine & vbNewLine)
        End If

        'get the table number
        strQuery = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
        tableNumber = mQuery.SelectString(strQuery, 0)

        'get the server name
        strQuery = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS name FROM employees WHERE employee_id IN (SELECT server_id FROM tables_info WHERE table_id = '" & tableID & "')"
        sServer = mQuery.SelectString(strQuery, 0)

        ' The table and server line prints only for table tickets, although both lookups run for
        ' bar tickets too.
        If tableID <> 0 Then
            receipt = receipt & (ESC.Value & "|N" & MakePrintString(chars, ("Table #: " & tableNumber), ("Server: " & sServer)))
        End If
        receipt = receipt & vbNewLine & vbNewLine

        'print the order number on the ticket
        receipt = receipt & (ESC.Value & "|N" & "Order ID: " & DisplayOrderID(orderID) & vbNewLine & vbNewLine)

        'print the customer name for orders done through a quick service. If they get a table we will handle that later.
        If customerID <> Nothing Then
            strQuery = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) +' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name FROM customers WHERE customer_id = '" & customerID & "'"
            Dim sCustomer As String = mQuery.SelectString(strQuery, 0)

            receipt &= ESC.Value & "|NCustomer: " & sCustomer & vbNewLine & vbNewLine
        Else
            strQuery = "SELECT customer_fname FROM orders_tabs WHERE order_id = " & orderID

            ' Without a customerID, the first name stored on the order's tab is used, and only
            ' when it is not blank.
            If mQuery.SelectString(strQuery, 0).Trim() <> "" Then
                receipt &= ESC.Value & "|NCustomer: " & mQuery.SelectString(strQuery, 0).Trim() & vbNewLine & vbNewLine
            End If
        End If

        'print the training mode notifier
        If InStr(mConnString, "melratra_trainer") <> 0 Then
            ' Training mode is detected only by the connection string naming the trainer database.
            receipt = receipt & vbNewLine & ESC.Value & "|cA*** TRAINING MODE ***" & vbNewLine & vbNewLine & ESC.Value & "|N"
        End If

        ShowReceiptItems(orderID, ticketID, receipt, count, chars)

        'subtotals
        cartObj = New Cart(mConnString)
        ' dt and dt2 are passed to every later Cart total call, so this load must come before
        ' them.
        cartObj.LoadCart(dt, dt2, orderID)

        'If we are paying half the check later, then we need to generate the receipt with the settings at hand.
        If setGrandTotal <> Nothing And setSubTotal <> Nothing And setTaxTotal <> Nothing Then
            ' With overridden totals, discount stays 0 and no tax lines are built, so the discount
            ' line and coupon list are left out of this receipt.
            subtotal = String.Format("{0:c}", setSubTotal)
            tax = String.Format("{0:c}", setTaxTotal)
            total = String.Format("{0:c}", setGrandTotal)
        Else
            subtotal = String.Format("{0:c}", cartObj.GetSubTotal(orderID, dt, dt2, ticketID, False))

            'this takes care of mutiple tax rates. it should be pretty great
            strQuery = "SELECT taxcode_id, taxrate FROM menu_taxcodes"
            Try
                mConn = New SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlCommand(strQuery, mConn)
                mReader = mCommand.ExecuteReader

                'this is an estimate of tax since we don't know what they will tip.

                While (mReader.Read())
                    ' One line is printed per tax code with a nonzero amount; for example, rate
                    ' 8.25 prints "Tax (8.25%):".
                    TaxAmount = cartObj.GetTaxCodeTotal(orderID, dt, dt2, ticketID, mReader.GetValue(0))

                    If TaxAmount <> 0 Then
                        taxRates = taxRates & (MakePrintString(chars, ("          Tax (" & mReader.GetDecimal(1) & "%):"), Format(TaxAmount, "c")) & vbNewLine)
                    End If

                End While

                mReader.Close()
                mConn.Close()
                mConn.Dispose()
            Catch err As SqlException
                ' Tax lines read before the failure stay in taxRates and are still printed.
                mConn.Dispose()
                AppEventLog(err, "")
            End Try

            total = String.Format("{0:c}", cartObj.GetGrandTotal(orderID, dt, dt2, ticketID))
            discount = cartObj.getDiscount(orderID, ticketID)
        End If

        subtot = MakePrintString(chars, "          Sub-total:", subtotal)

        'if the ticket is gratuity enabled add the line
        strQuery = "SELECT gratuity FROM orders_tickets WHERE order_id = '" & orderID & "' AND ticket = '" & ticketID & "'"
        If mQuery.SelectString(strQuery, 0) = "Y" Then
            gratuity = MakePrintString(chars, "          Gratuity:", String.Format("{0:c}", cartObj.GetGratuity(orderID, dt, dt2, ticketID))) & vbNewLine
            total = String.Format("{0:c}", total + cartObj.GetGratuity(orderID, dt, dt2, ticketID))
        End If

        ' coupons holds the Total line here; the coupon titles are built separately in sCoupons.
        coupons = MakePrintString(chars, "          Total:", total)

        'If there is a discount, print it here
        If discount > 0 Then
            discountLine = MakePrintString(chars, "         Discount:", String.Format("{0:c}", discount)) & vbNewLine
        End If

        reverseTaxRates = ""
        If cartObj.GetReverseTaxTotal(orderID, dt, dt2, ticketID) > 0 Then
            reverseTaxRates &= vbNewLine & MakePrintString(chars, ("          " & mQuery.GetSetting("reverse_tax_name", "settings_pos", False, "") & ":"), Format(cartObj.GetSubTotalReverseTaxable(orderID, ticketID), "c")) & vbNewLine
            reverseTaxRates &= MakePrintString(chars, ("          " & mQuery.GetSetting("regular_tax_name", "settings_pos", False, "") & ":"), Format(cartObj.GetSubTotalTaxable(orderID, ticketID), "c")) & vbNewLine
            ' The included tax is shown negated, as an amount inside the prices rather than added
            ' to them.
            reverseTaxRates &= MakePrintString(chars, ("          Tax Included:"), Format(-cartObj.GetReverseTaxTotal(orderID, dt, dt2, ticketID), "c")) & vbNewLine
        End If

        'print the sub-totals
        receipt = receipt & (reverseTaxRates & vbNewLine & subtot & vbNewLine & discountLine & taxRates & gratuity & coupons & vbNewLine & vbNewLine)

        'total items purchased
        receipt = receipt & ESC.Value & "|cATotal Items: " & count & vbNewLine & vbNewLine

        'Print any coupons used towards this purchase
        If discount > 0 Then
            ' The heading is built before the query, so it prints even when no titles are read or
            ' the query fails.
            Dim sCoupons = ESC.Value & "|bC" & ESC.Value & "|uCCoupons Used" & vbNewLine
            strQuery = "SELECT title FROM coupons_advanced WHERE coupon_id IN (SELECT coupon_id FROM orders_coupons WHERE order_id = " & orderID & " AND ticket_id = " & ticketID & ")"

            Try
                mConn = New SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlCommand(strQuery, mConn)
                mReader = mCommand.ExecuteReader

                While (mReader.Read())

                    sCoupons = sCoupons & ESC.Value & "|N" & mReader.GetString(0) & vbNewLine
                End While

                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                ' Titles read before the failure are still appended along with the heading.
                mConn.Dispose()
                AppEventLog(ex, strQuery)
            End Try
            receipt = receipt & sCoupons & vbNewLine & vbNewLine
        End If

        'suggested tips
        If mQuery.GetSetting("suggested_tip", "settings_pos", False, "") = "Y" Then
            Dim suggested_tip1, suggested_tip2, suggested_tip3 As Decimal
            ' Each suggested tip is a fraction of the total, which already includes gratuity when
            ' enabled; for example, a setting of 0.15 on a $40.00 total prints "15%" and $6.00.
            suggested_tip1 = total * mQuery.GetSettingNum("suggested_tip1", "settings_pos")
            suggested_tip2 = total * mQuery.GetSettingNum("suggested_tip2", "settings_pos")
            suggested_tip3 = total * mQuery.GetSettingNum("suggested_tip3", "settings_pos")

            receipt = receipt & ESC.Value & "|cA* * * * * * Suggested Tips * * * * * *" & vbNewLine
            receipt = receipt & (ESC.Value & "|N" & MakePrintString(chars, (mQuery.GetSettingNum("suggested_tip1", "settings_pos") * 100) & "%", Format(suggested_tip1, "c")) & vbNewLine)
            receipt = receipt & (ESC.Value & "|N" & MakePrintString(chars, (mQuery.GetSettingNum("suggested_tip2", "settings_pos") * 100) & "%", Format(suggested_tip2, "c")) & vbNewLine)
            receipt = receipt & (ESC.Value & "|N" & MakePrintString(chars, (mQuery.GetSettingNum("suggested_tip3", "settings_pos") * 100) & "%", Format(suggested_tip3, "c")) & vbNewLine & vbNewLine)
        End If

        'terminal name and time/date
        waitress = "Term: " & terminal
        ' "g" gives the short date and short time in the current culture.
        greeting = Format(Now, "g")

        'add the terminal name and time/date to the ticket
        receipt = receipt & (MakePrintString(chars, waitress, greeting) & vbNewLine & vbNewLine & receiptLine2 & vbNewLine & vbNewLine)

        CreateTicket = receipt

    End Function

End Class
