' Builds the text of a customer register receipt for one order and returns it as a single string
' with escape-prefixed printer control codes. The function reads shop settings, customer, order,
' table and coupon rows from the database, appending a block to the header string at each step.
' The blocks go in a fixed order: shop header, order type and number, items, tax and tender
' totals, coupons, identifiers, notes and an optional bordered message box. Shared members of the
' partial class (mQuery, mConn, mCommand, mReader, mConnString) are reused by each query, so the
' steps run one after another on the same fields.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class Orders

    ''' <summary>
    ''' Builds and returns the whole receipt text for one order and ticket. The chars argument is
    ''' the printable line width; it is passed to every MakePrintString call and drives the
    ''' centering in the bottom box. The payment arguments are printed as given and are not checked
    ''' against the stored totals.
    ''' </summary>
    Public Function CreateRegisterReceipt(ByVal chars As Integer, ByVal orderID As Integer, ByVal cashPaid As Decimal, ByVal creditPaid As Decimal, ByVal checkPaid As Decimal, ByVal giftcardPaid As Decimal, ByVal giftcertPaid As Decimal, ByVal ebtPaid As Decimal, ByVal change As Decimal, ByVal method As String, ByVal customerID As Integer, ByVal invoiceID As String, ByVal terminal As String, ByVal addressID As Integer, ByVal ticketID As Integer, ByVal tableID As Integer, ByVal voided As Boolean, ByVal depositRedeemed As Decimal, ByVal gc_remaing As Decimal)
        Dim orderNumFormatted As String
        ' Holds the ESC character (Chr 27), which starts every printer control sequence appended
        ' below.
        Dim esc As New FixedLengthString(1)
        esc.Value = Chr(27)
        Dim orderTypeString As String
        Dim header As String
        Dim totalItems As Integer
        Dim subTotal As String
        Dim discountString As String
        Dim gratuityString As String
        Dim taxString As String
        Dim subTotalString As String
        Dim changeString As String
        Dim cashString As String
        Dim creditString As String
        Dim checkPaidString As String
        Dim giftcardPaidString As String
        Dim giftcertPaidString As String
        Dim ebtPaidString As String
        Dim total As String
        Dim taxcodeString As String
        Dim terminalString As String
        Dim timeString As String
        Dim couponString As String

        Dim server As String
        Dim revTax As Object

        Dim cart As Cart
        Dim ds As DataTable
        Dim dt As DataTable

        'compose the top part of the receipt
        Dim sql As String = "SELECT restName, address1 + ' ' + address2, city + ', ' + state + ' ' + CONVERT(VARCHAR(5), zipcode), show_options, receiptLine FROM settings_pos"
        Dim showOptions As String
        Dim receiptLine As String
        ' The same settings query is run once per column, so five round trips fill the name, the
        ' two address lines, show_options and the closing receiptLine text.
        Dim restName As String = mQuery.SelectString(sql, 0)
        Dim restAddress1 As String = mQuery.SelectString(sql, 1)
        Dim restAddress2 As String = mQuery.SelectString(sql, 2)
        showOptions = mQuery.SelectString(sql, 3)
        receiptLine = mQuery.SelectString(sql, 4)

        'make some more necessary changes and add it to the top string
        If mQuery.GetSetting("print_address", "settings_pos", False, "") = "Y" Then
            ' Without print_address set to "Y", header stays Nothing here. The next concatenation
            ' still works because & treats Nothing as an empty string, so only the phone line
            ' starts the receipt.
            header = esc.Value + "|cA" + esc.Value + "|bC" + restName + vbCrLf + esc.Value + "|cA" + esc.Value + "|bC" + restAddress1 + vbCrLf + esc.Value + "|cA" + esc.Value + "|bC" + restAddress2 + vbCrLf
        End If
        header = header & esc.Value & "|cA" & esc.Value & "|bC" & mQuery.GetSetting("restPhone", "settings_pos", False, "") & vbCrLf + vbCrLf

        ' Maps the one-letter order method to its label. Takeout and delivery decrypt the
        ' customer's name and phone, and delivery also reads the address from the order row. The
        ' F, G and U methods add the billing name from the order, and any other letter gives an
        ' empty label.
        Select Case method
            Case "D"
                orderTypeString = "Dine In Order"
            Case "T"
                sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) AS phone FROM customers WHERE customer_id = '" & customerID & "'"
                Dim takeoutName As String
                Dim takeoutPhone As String

                takeoutName = mQuery.SelectString(sql, 0)
                takeoutPhone = mQuery.SelectString(sql, 1)

                ' The trailing esc "|N" code and the extra line breaks separate the customer block
                ' from the order number printed after it.
                orderTypeString = esc.Value & "|NTakeout Order" & vbCrLf & takeoutName & vbCrLf & takeoutPhone & vbCrLf & vbCrLf
            Case "V"
                sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) AS phone FROM customers WHERE customer_id = '" & customerID & "'"
                Dim deliveryName As String
                Dim deliveryPhone As String

                deliveryName = mQuery.SelectString(sql, 0)
                deliveryPhone = mQuery.SelectString(sql, 1)

                sql = "SELECT order_address, order_city + ', ' + order_state + ' ' + order_zipcode AS address2 FROM orders WHERE invoice_id = '" & Replace(invoiceID, "'", "''") & "'"
                Dim deliveryAddress1 As String
                Dim deliveryAddress2 As String

                deliveryAddress1 = mQuery.SelectString(sql, 0)
                deliveryAddress2 = mQuery.SelectString(sql, 1)

                orderTypeString = esc.Value & "|NDelivery Order" & vbCrLf & deliveryName & vbCrLf & deliveryPhone & vbCrLf & deliveryAddress1 & vbCrLf & deliveryAddress2 & vbCrLf & vbCrLf
            Case "L"
                orderTypeString = "Table Service Order"
            Case "R"
                orderTypeString = "Bar Order"
            Case "F"
                sql = "SELECT billing_fname + ' ' + billing_lname FROM orders WHERE invoice_id = '" & Replace(invoiceID, "'", "''") & "'"
                orderTypeString = "For Here" & esc.Value & "|N" & vbCrLf & mQuery.SelectString(sql, 0)
            Case "G"
                sql = "SELECT billing_fname + ' ' + billing_lname FROM orders WHERE invoice_id = '" & Replace(invoiceID, "'", "''") & "'"
                orderTypeString = "To Go" & esc.Value & "|N" & vbCrLf & mQuery.SelectString(sql, 0)
            Case "U"
                sql = "SELECT billing_fname + ' ' + billing_lname FROM orders WHERE invoice_id = '" & Replace(invoiceID, "'", "''") & "'"
                orderTypeString = "Drive Thru" & esc.Value & "|N" & vbCrLf & mQuery.SelectString(sql, 0)
            Case Else
                orderTypeString = ""
        End Select

        ' A nonzero tableID means a table order: the receipt shows the table number and the
        ' server's decrypted first name instead of an order number.
        If tableID <> 0 Then
            ''GET TABLE AND SERVER NUMBERS FOR DINE IN
            sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS name FROM employees WHERE employee_id IN (SELECT server_id FROM tables_info WHERE table_id = '" & tableID & "')"
            server = mQuery.SelectString(sql, 0)
            sql = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
            orderNumFormatted = MakePrintString(chars, "", "Table #: " & mQuery.SelectString(sql, 0)) & vbCrLf & "Server: " & server & vbCrLf + vbCrLf
        Else
            Dim orderID2 As String

            sql = "SELECT order_num FROM orders_pending WHERE id = " & orderID
            ' Uses the pending-order number when one exists. Otherwise it falls back to the last
            ' two digits of orderID, so an orderID of 1234 prints as "34".
            If mQuery.SelectString(sql, 0) <> "" Then
                orderID2 = mQuery.SelectString(sql, 0)
            Else
                orderID2 = Right(orderID, 2)
            End If

            ' Adds a prefix letter that depends on the method. For example, takeout order 34
            ' becomes "T34" and delivery becomes "D34". Methods not listed here, such as R and U,
            ' keep the bare number.
            Select Case method
                Case "D", "F"
                    orderID2 = "F" & orderID2
                Case "T", "G"
                    orderID2 = "T" & orderID2
                Case "L"
                    orderID2 = "S" & orderID2
                Case "B"
                    orderID2 = "B" & orderID2
                Case "V"
                    orderID2 = "D" & orderID2
            End Select
            ''Order id for non dine-in
            orderNumFormatted = MakePrintString(chars, "Order #:", esc.Value & "|bC" & esc.Value & "|4C" & orderID2) & esc.Value & "|N" & vbCrLf + vbCrLf
        End If

        'If voided then print voided
        If voided Then
            ' The void banner goes right after the shop header, above the order type, so it
            ' appears near the top of the receipt.
            header = header & esc.Value & "|N" & esc.Value & "|cA******** VOIDED TRANSACTION ********" & vbCrLf
        End If

        'add the top to the top string
        header = header & esc.Value & "|N" & orderTypeString & vbCrLf & orderNumFormatted

        'add a training label if necessary
        If InStr(mConnString, "melratra_trainer") Then
            ' Training mode is detected only from the connection string: any connection string
            ' containing "melratra_trainer" adds the banner.
            header = header & vbCrLf & esc.Value & "|cA*** TRAINING MODE ***" + vbCrLf + vbCrLf & esc.Value & "|N"
        End If

        'compose the items being purchases and retrieve their quantity
        ShowReceiptItems(orderID, ticketID, header, totalItems, chars)

        'composed the total amounts - taxes - gratuity and such. make it into a pretty string
        sql = "SELECT subtotal, taxtotal, grand_total FROM orders WHERE invoice_id = '" & Replace(invoiceID, "'", "''") & "' AND order_id = '" & orderID & "'"
        ' Column 0 of the order row is the stored subtotal, formatted as currency for the
        ' Sub-total line.
        subTotalString = String.Format("{0:c}", mQuery.SelectDecimal(sql, 0))

        'new class for all cart functions
        cart = New Cart(mConnString)
        ' ds and dt are passed to LoadCart unset and then handed, unchanged in this function, to
        ' every later cart call that takes them.
        cart.LoadCart(ds, dt, orderID)

        'tax
        taxcodeString = ""
        sql = "SELECT taxcode_id, taxrate FROM menu_taxcodes"

        ''CREATE A "TAX TOTAL" LINE FOR EACH TAXCODE IN ORDER
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(sql, mConn)
            mReader = mCommand.ExecuteReader

            ' One line is produced for each tax code whose total on this order and ticket is
            ' nonzero. For example, a code with rate 8.25 prints "     Tax (8.25%):" followed by
            ' its total. GetTaxCodeTotal is called twice per code, once to test and once to print.
            While mReader.Read
                If cart.GetTaxCodeTotal(orderID, ds, dt, ticketID, mReader.GetValue(0)) <> 0 Then
                    taxcodeString = taxcodeString & MakePrintString(chars, "     Tax (" & mReader.GetDecimal(1) & "%):", Format(cart.GetTaxCodeTotal(orderID, ds, dt, ticketID, mReader.GetValue(0)), "c")) & vbCrLf
                End If
            End While

            ''CLOSE OUT DB CONNECTIONS
            mReader.Close()
            mConn.Close()
            mConn.Dispose()

        Catch ex As SqlException
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try

        'reset the taxstring for grand total calculation
        sql = "SELECT subtotal, taxtotal, grand_total FROM orders WHERE invoice_id = '" & Replace(invoiceID, "'", "''") & "' AND order_id = '" & orderID & "'"
        ' Despite its name, taxString receives column 2, the grand total, and it is what the Total
        ' line prints.
        taxString = String.Format("{0:c}", mQuery.SelectDecimal(sql, 2))

        subTotal = MakePrintString(chars, "     Sub-total:", subTotalString)

        'discount
        discountString = ""
        If cart.getDiscount(orderID, ticketID) > 0 Then
            discountString = MakePrintString(chars, "     Discount:", String.Format("{0:c}", cart.getDiscount(orderID, ticketID))) & vbCrLf
        End If

        ' Gratuity is checked only for table orders, and only when the ticket's gratuity flag is
        ' "Y". The gratuity line is printed, and the gratuity is also added to the grand total
        ' before it is formatted again.
        If tableID <> 0 Then
            sql = "SELECT gratuity FROM orders_tickets WHERE order_id = '" & orderID & "' AND ticket = '" & ticketID & "'"
            If mQuery.SelectString(sql, 0) = "Y" Then
                gratuityString = MakePrintString(chars, "     Gratuity:", String.Format("{0:c}", cart.GetGratuity(orderID, ds, dt, ticketID))) & vbCrLf
                taxString = String.Format("{0:c}", taxString + cart.GetGratuity(orderID, ds, dt, ticketID))
            End If
        End If

        total = MakePrintString(chars, "     Total:", taxString)

        If depositRedeemed <> 0 Then
            ' The deposit line is appended straight after the items, with no line break of its
            ' own, ahead of the reverse-tax and subtotal block.
            header = header & MakePrintString(chars, "     Deposit:", String.Format("{0:c}", depositRedeemed))
        End If

        revTax = ""
        ' When reverse-taxed items are present, three indented lines appear. They show the
        ' reverse-taxable subtotal, the regular taxable subtotal, and the included tax as a
        ' negated value. The first two lines are labelled with names taken from settings.
        If cart.GetReverseTaxTotal(orderID, ds, dt, ticketID) > 0 Then
            revTax &= vbCrLf & MakePrintString(chars, "          " & mQuery.GetSetting("reverse_tax_name", "settings_pos", False, "") & ":", Format(cart.GetSubTotalReverseTaxable(orderID, ticketID), "c")) & vbCrLf
            revTax &= MakePrintString(chars, "          " & mQuery.GetSetting("regular_tax_name", "settings_pos", False, "") & ":", Format(cart.GetSubTotalTaxable(orderID, ticketID), "c")) & vbCrLf
            revTax &= MakePrintString(chars, "          Tax Included:", Format(-(cart.GetReverseTaxTotal(orderID, ds, dt, ticketID)), "c")) & vbCrLf
        End If

        ' The totals block is built in this order: reverse-tax detail, sub-total, discount,
        ' per-code tax lines, gratuity, total.
        header &= revTax & vbCrLf & subTotal & vbCrLf & discountString & taxcodeString & gratuityString & total & vbCrLf

        'compose the totals
        If cashPaid <> 0 Then
            cashString = MakePrintString(chars, "     Cash:", String.Format("{0:c}", cashPaid))
            header = header + cashString + vbCrLf
        End If
        If creditPaid <> 0 Then
            creditString = MakePrintString(chars, "     Credit:", String.Format("{0:c}", creditPaid))
            header = header + creditString + vbCrLf
        End If
        If checkPaid <> 0 Then
            checkPaidString = MakePrintString(chars, "     Check:", String.Format("{0:c}", checkPaid))
            header = header + checkPaidString + vbCrLf
        End If
        If giftcardPaid <> 0 Then
            giftcardPaidString = MakePrintString(chars, "     Gift Card:", String.Format("{0:c}", giftcardPaid))
            header = header + giftcardPaidString + vbCrLf
        End If
        If giftcertPaid <> 0 Then
            giftcertPaidString = MakePrintString(chars, "     Gift Cert:", String.Format("{0:c}", giftcertPaid))
            header = header + giftcertPaidString + vbCrLf
        End If
        If ebtPaid <> 0 Then
            ebtPaidString = MakePrintString(chars, "     EBT:", String.Format("{0:c}", ebtPaid))
            header = header + ebtPaidString + vbCrLf
        End If
        ' Change is always printed, as an absolute value, so a change of -2.50 prints as $2.50.
        changeString = MakePrintString(chars, "     Change:", String.Format("{0:c}", Math.Abs(change)))
        header = header + changeString & vbCrLf + vbCrLf
        header = header + esc.Value & "|cA" & "Total Items: " & totalItems & vbCrLf + vbCrLf

        ' The coupon list appears only when the cart reports a positive discount. It lists the
        ' title of every coupon recorded for this order and ticket under an underlined heading. If
        ' the query fails, the heading is still appended.
        If cart.getDiscount(orderID, ticketID) > 0 Then
            couponString = esc.Value & "|bC" & esc.Value & "|uCCoupons Used" & vbCrLf
            sql = "SELECT title FROM coupons_advanced WHERE coupon_id IN (SELECT coupon_id FROM orders_coupons WHERE order_id = " & orderID & " AND ticket_id = " & ticketID & ")"
            mConn = New SqlConnection(mConnString)

            Try
                mConn = New SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlCommand(sql, mConn)
                mReader = mCommand.ExecuteReader

                While mReader.Read
                    couponString = couponString + esc.Value & "|N" & mReader.GetString(0) & vbCrLf
                End While

                'CLOSE DB CONNECTIONS
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()

            Catch ex As Exception
                mConn.Dispose()
                ErrorLog.AppEventLog(ex, sql)
            End Try
            header = header + couponString & vbCrLf + vbCrLf
        End If

        ' The internal order ID, shown through DisplayOrderID, and the ticket number are printed
        ' after the totals, separate from the short order number at the top.
        header = header & esc.Value & "|N" & "Order ID: " & DisplayOrderID(orderID) & vbCrLf

        header = header + esc.Value & "|N" & "Ticket: " & ticketID & vbCrLf + vbCrLf

        terminalString = "Term: " & terminal
        ' The "g" format gives the current local date with short time, right-aligned against the
        ' terminal name on one line.
        timeString = Format((Now), "g")

        header = header & MakePrintString(chars, terminalString, timeString) & vbCrLf & vbCrLf & receiptLine & vbCrLf + vbCrLf

        ' Driver instructions come from the customer address notes and are added only for delivery
        ' orders.
        If method = "V" Then
            'Retrieve Driver Instructions
            sql = "SELECT notes FROM customers_addresses WHERE address_id = '" & addressID & "'"
            header = header & vbCrLf & vbCrLf & "Driver Instructions:" + vbCrLf + mQuery.SelectString(sql, 0)
        End If

        'Retrieve Order Notes
        sql = "SELECT notes FROM orders WHERE invoice_id = '" & Replace(invoiceID, "'", "''") & "'"
        ' Order notes are printed only when the order row has non-empty notes. The query runs
        ' twice, once to test and once to print.
        If mQuery.SelectString(sql, 0) <> "" Then
            header = header & vbCrLf & vbCrLf & "Order Notes: " & vbCrLf & mQuery.SelectString(sql, 0)
        End If
        'print the bottom box information
        If mQuery.GetSetting("receipt_box", "settings_pos", False, "") = "Y" Then

            header = header & esc.Value & "|N" & "******************************************" & vbCrLf
            header = header & MakePrintString(chars, "*", "*") & vbCrLf
            sql = "SELECT line_text FROM receipt_lines ORDER BY line_num"

            Try
                mConn = New SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlCommand(sql, mConn)
                mReader = mCommand.ExecuteReader

                While mReader.Read
                    If mReader.GetString(0) <> "" Then
                        ' Centers each line between the two borders. With chars 42 and an
                        ' 11-character line, length is 29, spaceFirst is 15 and the odd remainder
                        ' cuts spaceSecond to 14, giving 1+15+11+14+1 = 42 characters. A
                        ' 10-character line gets 15 spaces on each side.
                        Dim length As Integer = (chars - 2) - (mReader.GetString(0).Length)
                        Dim spaceFirst As Integer = (length + 1) \ 2
                        Dim spaceSecond As Integer = (length + 1) \ 2
                        Dim remainder As Integer
                        Math.DivRem(length, 2, remainder)
                        If remainder = 1 Then
                            spaceSecond = spaceSecond - 1
                        End If

                        header = header + "*" + Space(spaceFirst) + mReader.GetString(0) + Space(spaceSecond) + "*" & vbCrLf
                    End If
                End While

                'close db connectinos
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()

            Catch ex As Exception
                ' A line longer than chars - 2 gives a negative space count, which Space rejects.
                ' Control then lands here, the error is logged, and the remaining box lines are
                ' skipped while the closing border is still appended.
                ErrorLog.AppEventLog(ex, sql)
                mConn.Dispose()
            End Try
            header = header & MakePrintString(chars, "*", "*") & vbCrLf & "******************************************" & vbCrLf
        End If
        ' The final control sequence is appended after a blank line and ends the returned text.
        header = header & vbCrLf & esc.Value & "|fP"

        Return header
    End Function

End Class
