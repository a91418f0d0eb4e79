' Builds the complete register receipt for one order ticket as a single string of ESC-prefixed
' printer control sequences and text. It reads store details and settings, picks a header by order
' method, and hands the header to ShowReceiptItems to add the item lines and count. It then
' appends totals, per-tax-code lines, any reverse-tax breakdown, payments, change, coupons,
' reference numbers, notes and an optional boxed message block. Each section is concatenated in
' print order, so moving an append moves it on paper. The shared members mSQL, mQuery, mConn,
' mCommand, mReader and mConnString are overwritten as it goes, and mSQL ends up holding the last
' query issued.
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class Orders

    ''' <summary>
    ''' chars is the printable line width, used by MakePrintString and by the box centering at the
    ''' end. Payment lines print only for nonzero amounts, while change always prints. addressID is
    ''' read only for delivery driver notes, and tableID switches between the table/server block and
    ''' the order-number block.
    ''' </summary>
    Public Function CreateRegisterReceipt(ByVal chars As Integer, ByVal orderID As Integer, ByVal cashPaid As Decimal, ByVal creditPaid As Decimal, ByVal checkPaid As Decimal, ByVal giftcardPaid As Decimal, ByVal change As Decimal, ByVal method As String, ByVal customerID As Integer, ByVal invoiceID As String, ByVal terminal As String, Optional ByVal addressID As Integer = 0, Optional ByVal ticketID As Integer = 1, Optional ByVal tableID As Integer = 0, Optional ByVal voided As Boolean = False, Optional ByVal taxRate As Decimal = 0, Optional ByVal gratuityRate As Decimal = 0, Optional ByVal depositRedeemed As Decimal = 0, Optional ByVal gc_remaing As Decimal = 0)

        Dim subtotal As String, taxCodeTotal As String, taxtotal As String, subTotalValue As String, taxtotalValue As String, gratuity As String, grandTotal As String
        Dim cart As Cart
        Dim itemCount As Integer
        Dim changedue As String
        ' Holds the single character with code 27 that starts every printer control sequence in
        ' the receipt.
        Dim chr27 As New VB6.FixedLengthString(1)
        chr27.Value = Chr(27)
        Dim header As String, storeName As String, address1 As String, address2 As String, orderHeader As String, show_op As String, receiptLine As String, receipt_string As String, storeID As String
        Dim phone As String, custName As String, deliveryAddress As String, deliveryAddress2 As String, customer As String, datestamp As String, receiptFooter As String, server As String, notes As String, gcBalance As String, couponsText As String, coupon As String

        ' The five columns of the settings row are read one by one, each SelectString call running
        ' this query with a different column index.
        mSQL = "SELECT restName, CONCAT(address1, ' ', address2) AS address1, CONCAT(city, ', ', state, ' ', zipcode) AS address2, show_options, receiptLine FROM settings_pos"
        storeName = mQuery.SelectString(mSQL, 0)
        address1 = mQuery.SelectString(mSQL, 1)
        address2 = mQuery.SelectString(mSQL, 2)
        show_op = mQuery.SelectString(mSQL, 3)
        receiptLine = mQuery.SelectString(mSQL, 4)

        ' When print_address is not "Y", header stays Nothing; VB's & treats Nothing as an empty
        ' string, so the later appends still build a valid receipt.
        If mQuery.GetSetting("print_address") = "Y" Then
            header = chr27.Value & "|cA" & chr27.Value & "|bC" & storeName & vbNewLine & address1 & vbNewLine & address2 & vbNewLine & mQuery.GetSetting("restPhone") & vbNewLine & vbNewLine
        End If

        ' Takeout and delivery decrypt the customer's name and phone. For here, to go and drive
        ' thru use the billing name stored on the order row. Any other code gives an empty header
        ' line.
        Select Case method
            Case "D" 'dining order
                orderHeader = "Dine In Order"
            Case "T" 'takeout order
                mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'), ' ', AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name, AES_DECRYPT(phone,'" & My.Settings.aesKey & "') AS phone FROM customers WHERE customer_id = '" & customerID & "'"
                custName = mQuery.SelectString(mSQL, 0)
                phone = mQuery.SelectString(mSQL, 1)

                orderHeader = chr27.Value & "|NTakeout Order" & vbNewLine & custName & vbNewLine & phone & vbNewLine & vbNewLine
            Case "V" 'delivery order
                mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'), ' ', AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name, AES_DECRYPT(phone,'" & My.Settings.aesKey & "') AS phone FROM customers WHERE customer_id = '" & CStr(customerID) & "'"
                custName = mQuery.SelectString(mSQL, 0)
                phone = mQuery.SelectString(mSQL, 1)
                ' The delivery address comes from the order row matched by invoiceID, not from the
                ' customer's saved addresses.
                mSQL = "SELECT order_address, CONCAT(order_city, ', ', order_state, ' ', order_zipcode) AS address2 FROM orders WHERE invoice_id = '" & MySqlHelper.EscapeString(invoiceID) & "'"
                deliveryAddress = mQuery.SelectString(mSQL, 0)
                deliveryAddress2 = mQuery.SelectString(mSQL, 1)

                orderHeader = chr27.Value & "|NDelivery Order" & vbNewLine & custName & vbNewLine & phone & vbNewLine & deliveryAddress & vbNewLine & deliveryAddress2 & vbNewLine & vbNewLine
            Case "L" 'tableservice
                orderHeader = "Table Service Order"
            Case "R" 'BarOrder
                orderHeader = "Bar Order"
            Case "F" 'For Here Order
                mSQL = "SELECT CONCAT(billing_fname,' ',billing_lname) FROM orders WHERE invoice_id = '" & MySqlHelper.EscapeString(invoiceID) & "'"
                custName = mQuery.SelectString(mSQL, 0)
                orderHeader = "For Here" & chr27.Value & "|N" & vbNewLine & custName
            Case "G" 'To Go Order
                mSQL = "SELECT CONCAT(billing_fname,' ',billing_lname) FROM orders WHERE invoice_id = '" & MySqlHelper.EscapeString(invoiceID) & "'"
                custName = mQuery.SelectString(mSQL, 0)
                orderHeader = "To Go" & chr27.Value & "|N" & vbNewLine & custName
            Case "U" 'Drive Thru Order
                mSQL = "SELECT CONCAT(billing_fname,' ',billing_lname) FROM orders WHERE invoice_id = '" & MySqlHelper.EscapeString(invoiceID) & "'"
                custName = mQuery.SelectString(mSQL, 0)
                orderHeader = "Drive Thru" & chr27.Value & "|N" & vbNewLine & custName
            Case Else
                orderHeader = ""
        End Select

        ' A nonzero tableID prints the table number and the first name of the server assigned to
        ' that table, and no order number is printed.
        If tableID <> 0 Then
            mSQL = "SELECT AES_DECRYPT(fname,'" & My.Settings.aesKey & "') AS name FROM employees WHERE employee_id IN (SELECT server_id FROM tables_info WHERE table_id = '" & tableID & "')"
            server = mQuery.SelectString(mSQL, 0)
            mSQL = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
            customer = MakePrintString(chars, "", "Table #: " & mQuery.SelectString(mSQL, 0)) & vbNewLine & "Server: " & server & vbNewLine & vbNewLine
        Else
            ' Uses the pending order's order_num when it is non-empty, otherwise the last two
            ' digits of orderID: 1234 gives "34", and 7 gives "7".
            mSQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
            Dim orderNum As String
            If mQuery.SelectString(mSQL, 0) <> "" Then
                orderNum = mQuery.SelectString(mSQL, 0)
            Else
                orderNum = Right(CStr(orderID), 2)
            End If
            ' Adds a prefix letter by method, so takeout order 34 prints as "T34". D and F map to
            ' F, T and G to T, L to S, B to B, and V to D. Any other code, such as R or U, gets no
            ' prefix.
            Select Case method
                Case "D", "F"
                    orderNum = "F" & orderNum
                Case "T", "G"
                    orderNum = "T" & orderNum
                Case "L"
                    orderNum = "S" & orderNum
                Case "B"
                    orderNum = "B" & orderNum
                Case "V"
                    orderNum = "D" & orderNum
            End Select
            customer = MakePrintString(chars, "Order #:", chr27.Value & "|bC" & chr27.Value & "|4C" & orderNum) & chr27.Value & "|N" & vbNewLine & vbNewLine
        End If

        ' The void banner is placed after the store block and before the order header, so it
        ' appears near the top of the receipt.
        If voided Then
            header = header & chr27.Value & "|N" & chr27.Value & "|cA******** VOIDED TRANSACTION ********" & vbNewLine
        End If
        'create the customer information section of the receipt
        header = header & chr27.Value & "|N" & orderHeader & vbNewLine & customer
        ' A connection string that contains this database name marks the receipt with a training
        ' banner, placed after the order header and before the items.
        If InStr(mConnString, "melratra_trainer") <> 0 Then
            header = header & vbNewLine & chr27.Value & "|cA*** TRAINING MODE ***" & vbNewLine & vbNewLine & chr27.Value & "|N"
        End If


        'create the section listing all the items
        ShowReceiptItems(orderID, ticketID, header, itemCount, chars)

        'create the totals section
        mSQL = "SELECT subtotal, taxtotal, grand_total FROM orders WHERE invoice_id = '" & MySqlHelper.EscapeString(invoiceID) & "' AND order_id = '" & orderID & "'"
        ' The subtotal is column 0 of the order row matching both invoiceID and orderID, formatted
        ' as currency in the current culture.
        subTotalValue = String.Format("{0:c}", mQuery.SelectDecimal(mSQL, 0))
        cart = New Cart(mConnString)
        taxtotal = ""
        ' Adds one line per tax code whose total for this order ticket is nonzero, printing the
        ' stored rate as is. For example, a rate of 8.25 with a total of 1.65 prints "Tax
        ' (8.25%):" aligned against "$1.65".
        mSQL = "SELECT taxcode_id, taxrate FROM menu_taxcodes"
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader
            Do While mReader.Read
                If cart.GetTaxCodeTotal(orderID, ticketID, mReader.GetValue(0)) <> 0 Then
                    taxtotal = taxtotal & MakePrintString(chars, "     Tax (" & mReader.GetDecimal(1) & "%):", Format(cart.GetTaxCodeTotal(orderID, ticketID, mReader.GetValue(0)), "c")) & vbNewLine
                End If
            Loop
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch ex As MySqlException
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try


        mSQL = "SELECT subtotal, taxtotal, grand_total FROM orders WHERE invoice_id = '" & MySqlHelper.EscapeString(invoiceID) & "' AND order_id = '" & orderID & "'"
        ' Reads column 2, grand_total, which is what prints on the Total line.
        taxtotalValue = String.Format("{0:c}", mQuery.SelectDecimal(mSQL, 2))
        subTotal = MakePrintString(chars, "     Sub-total:", subTotalValue)
        Dim discount As String
        discount = ""
        ' The discount line, and later the coupon section, appear only when the cart discount is
        ' positive.
        If cart.getDiscount(orderID, ticketID) > 0 Then
            discount = MakePrintString(chars, "     Discount:", String.Format("{0:c}", cart.getDiscount(orderID, ticketID))) & vbNewLine
        End If
        ' Gratuity applies only to table orders whose ticket row has gratuity "Y". It is added
        ' into the total, which is then reformatted as currency. When gratuity does not apply, the
        ' gratuity string stays Nothing and adds nothing to the receipt.
        If tableID <> 0 Then
            mSQL = "SELECT gratuity FROM orders_tickets WHERE order_id = '" & orderID & "' AND ticket = '" & ticketID & "'"
            If mQuery.SelectString(mSQL, 0) = "Y" Then
                gratuity = MakePrintString(chars, "     Gratuity:", String.Format("{0:c}", cart.GetGratuity(orderID, taxRate, ticketID, gratuityRate))) & vbNewLine
                taxtotalValue = String.Format("{0:c}", taxtotalValue + cart.GetGratuity(orderID, taxRate, ticketID, gratuityRate))
            End If
        End If
        grandTotal = MakePrintString(chars, "     Total:", taxtotalValue)
        ' The deposit line is appended to header, so it prints after the items and before the tax
        ' and totals block.
        If depositRedeemed <> 0 Then
            'Needs to be inserted before change and payment info.
            header = header & MakePrintString(chars, "     Deposit:", String.Format("{0:c}", depositRedeemed))
        End If

        Dim tax_rev As Object = ""
        ' This block appears only when the reverse tax total is positive. It shows the
        ' reverse-taxable and regular-taxable subtotals under their configured names, then the
        ' reverse tax as a negated amount.
        If cart.GetReverseTaxTotal(orderID, taxRate, ticketID, "menu_", False) > 0 Then
            tax_rev = tax_rev & vbNewLine & MakePrintString(chars, "          " & mQuery.GetSetting("reverse_tax_name") & ":", Format(cart.GetSubTotalReverseTaxable(orderID, ticketID, False, 0), "c")) & vbNewLine
            tax_rev = tax_rev & MakePrintString(chars, "          " & mQuery.GetSetting("regular_tax_name") & ":", Format(cart.GetSubTotalTaxable(orderID, ticketID, False, 0), "c")) & vbNewLine

            tax_rev = tax_rev & MakePrintString(chars, "          Tax Included:", Format(-cart.GetReverseTaxTotal(orderID, taxRate, ticketID, "menu_", False), "c")) & vbNewLine
        End If


        ' Sets the print order of the totals block: items and deposit, reverse-tax breakdown,
        ' subtotal, discount, per-code tax, gratuity, then total.
        receipt_string = header & tax_rev & vbNewLine & subTotal & vbNewLine & discount & taxtotal & gratuity & grandTotal & vbNewLine

        ' changedue is reused as scratch for each payment line, and only nonzero amounts print.
        If cashPaid <> 0 Then
            changedue = MakePrintString(chars, "     Cash:", String.Format("{0:c}", cashPaid))
            receipt_string = receipt_string & changedue & vbNewLine
        End If
        If creditPaid <> 0 Then
            changedue = MakePrintString(chars, "     Credit:", String.Format("{0:c}", creditPaid))
            receipt_string = receipt_string & changedue & vbNewLine
        End If
        If checkPaid <> 0 Then
            changedue = MakePrintString(chars, "    Check:", String.Format("{0:c}", checkPaid))
            receipt_string = receipt_string & changedue & vbNewLine
        End If
        If giftcardPaid <> 0 Then
            changedue = MakePrintString(chars, "     Giftcard:", String.Format("{0:c}", giftcardPaid))
            receipt_string = receipt_string & changedue & vbNewLine
        End If

        ' Change always prints as a positive amount, so a change of -2.50 prints as $2.50.
        changedue = MakePrintString(chars, "     Change:", String.Format("{0:c}", Math.Abs(change)))
        receipt_string = receipt_string & changedue & vbNewLine & vbNewLine

        receipt_string = receipt_string & chr27.Value & "|cA" & "Total Items: " & itemCount & vbNewLine & vbNewLine

        ' The gift card balance comes from the gc_remaing argument and is not queried. It prints
        ' only when a gift card paid something and giftcard_proc is "Y".
        If giftcardPaid > 0 And mQuery.GetSetting("giftcard_proc") = "Y" Then
            gcBalance = MakePrintString(chars, "Giftcard Balance:", String.Format("{0:c}", gc_remaing))
            receipt_string = receipt_string & gcBalance & vbNewLine
        End If

        If cart.getDiscount(orderID, ticketID) > 0 Then
            couponsText = chr27.Value & "|bC" & chr27.Value & "|uCCoupons Used" & vbNewLine
            ' Lists the titles of the coupons linked to this order and ticket.
            mSQL = "SELECT title FROM coupons_advanced WHERE coupon_id IN (SELECT coupon_id FROM orders_coupons WHERE order_id = " & orderID & " AND ticket_id = " & ticketID & ")"
            mConn = New MySqlConnection(mConnString)
            Try
                mConn = New MySqlConnection(mConnString)
                mConn.Open()
                mCommand = New MySqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader
                Do While mReader.Read
                    couponsText = couponsText & chr27.Value & "|N" & mReader.GetString(0) & vbNewLine
                Loop
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                mConn.Dispose()
                ErrorLog.AppEventLog(ex, mSQL)
            End Try
            receipt_string = receipt_string & couponsText & vbNewLine & vbNewLine
        End If

        mSQL = "SELECT order_lookup FROM orders WHERE invoice_id = '" & MySqlHelper.EscapeString(invoiceID) & "'"
        ' Adds the order_lookup value stored for this invoice as the order reference.
        receipt_string = receipt_string & chr27.Value & "|NOrder Ref #: " & mQuery.SelectString(mSQL, 0) & vbNewLine

        ' The footer puts the terminal on the left and the current local time in general date
        ' format on the right, followed by the receiptLine text from settings.
        storeID = "Term: " & terminal
        datestamp = Format(Now, "g")
        receiptFooter = MakePrintString(chars, storeID, datestamp)
        receipt_string = receipt_string & receiptFooter & vbNewLine & vbNewLine & receiptLine & vbNewLine & vbNewLine

        ' Driver instructions print only for delivery orders, read from the address record given
        ' by addressID.
        If method = "V" Then
            mSQL = "SELECT notes FROM customers_addresses WHERE address_id = '" & addressID & "'"
            notes = mQuery.SelectString(mSQL, 0)
            receipt_string = receipt_string & vbNewLine & vbNewLine & "Driver Instructions:" & vbNewLine & notes
        End If

        mSQL = "SELECT notes FROM orders WHERE invoice_id = '" & MySqlHelper.EscapeString(invoiceID) & "'"
        ' Order notes are added only when the order row has non-empty notes, and the query runs
        ' twice.
        If mQuery.SelectString(mSQL, 0) <> "" Then
            receipt_string = receipt_string & vbNewLine & vbNewLine & "Order Notes: " & vbNewLine & mQuery.SelectString(mSQL, 0)
        End If

        ' The top and bottom borders are fixed 42-asterisk lines, while the inner lines are sized
        ' to chars. Each non-empty receipt_lines row is centered between single asterisks, in
        ' line_num order.
        If mQuery.GetSetting("receipt_box") = "Y" Then
            receipt_string = receipt_string & chr27.Value & "|N" & "******************************************" & vbNewLine
            receipt_string = receipt_string & MakePrintString(chars, "*", "*") & vbNewLine

            mSQL = "SELECT line_text FROM receipt_lines ORDER BY line_num"
            Try
                mConn = New MySqlConnection(mConnString)
                mConn.Open()
                mCommand = New MySqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader
                Do While mReader.Read
                    If mReader.GetString(0) <> "" Then
                        Dim tLen As Integer, numD As Integer, margin As Integer, margin2 As Integer
                        ' Example with chars 42: text of length 10 gives tLen 30, margins 15 and
                        ' 15, and 1+15+10+15+1 = 42 characters. Length 11 gives tLen 29, margin
                        ' 15, remainder 1, margin2 14, again 42 characters.
                        tLen = chars - 2 - mReader.GetString(0).Length
                        margin = (tLen + 1) \ 2
                        margin2 = (tLen + 1) \ 2
                        ' A line longer than chars-2 makes tLen negative, and Space raises an
                        ' exception for a negative count. The Catch below logs it, and the
                        ' remaining box lines are skipped.
                        Math.DivRem(tLen, 2, numD)
                        If numD = 1 Then
                            margin2 = margin2 - 1
                        End If
                        receipt_string = receipt_string & "*" & Space(margin) & mReader.GetString(0) & Space(margin2) & "*" & vbNewLine
                    End If
                Loop
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                ErrorLog.AppEventLog(ex, mSQL)
                mConn.Dispose()
            End Try

            receipt_string = receipt_string & MakePrintString(chars, "*", "*") & vbNewLine
            receipt_string = receipt_string & "******************************************" & vbNewLine
        End If
        ' Appends a blank line and a final control sequence after all content, and the whole
        ' accumulated string is returned to the caller.
        receipt_string = receipt_string & vbNewLine & chr27.Value & "|fP"
        Return receipt_string
    End Function

End Class
